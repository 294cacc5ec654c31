Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.galriro.www
    
    ''' <summary>
    ''' SOAP client proxy for the licensing and version service. Each operation comes in three
    ''' forms: a blocking function that calls Invoke, a pair of Async overloads that start
    ''' InvokeAsync, and a private completion handler that raises that operation's Completed event.
    ''' The WebServiceBinding attribute names the binding and XML namespace that every
    ''' SoapDocumentMethod attribute below must agree with.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebServicesSoap", [Namespace]:="http://www.galriro.com/webservices")>  _
    Public Class WebServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' These callback fields, one per operation, are created on that operation's first async
        ''' call and then reused, so later async calls share one delegate instead of building a new
        ''' one each time.
        ''' </summary>
        Private VersionCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private KeyCheckV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateLicenseV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivateLicenseConfirmV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeActivateLicenseV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private ConnectionTestV3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is True once UseDefaultCredentials counts as chosen: set by a caller, or fixed
        ''' by the constructor for a non-local URL. While it is False, the Url setter may clear
        ''' credentials that the constructor turned on by itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from an application-scoped setting, so it is changed through the
            ' config file and not through the user-scoped settings the app saves.
            Me.Url = Global.Request_Slip_Generator.My.MySettings.Default.Request_Slip_Generator_com_galriro_www_WebServices
            ' A localhost endpoint on port 1024 or higher gets default credentials turned on
            ' automatically. The flag stays False to mark that choice as implicit.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other endpoint, including the configured default, the flag is True from
                ' the start, so the Url setter never changes credentials afterwards.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This property is Shadows, not Overrides, so the credential logic runs only when the
        ''' caller's reference is typed as WebServices. A call through a SoapHttpClientProtocol
        ''' reference goes straight to the base property.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The first test is on the old URL and the last on the new one. Example: the proxy
                ' is built on a localhost URL with port 8080 (flag False, credentials on), then
                ' Url is set to a remote host, and credentials are cleared. If the caller had
                ' assigned UseDefaultCredentials in between, the flag is True and the credentials
                ' stay as set.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so the flag stays False. Going
                    ' through the shadowing property would mark the value as explicit.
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
                ' Any assignment, even one that repeats the current value, marks credentials as
                ' explicit, and the Url setter will no longer change them.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised only from its operation's completion handler. If no handler is
        ''' attached when an async call finishes, its result and any error are dropped.
        ''' </summary>
        Public Event VersionCheckCompleted As VersionCheckCompletedEventHandler
        
        Public Event KeyCheckV3Completed As KeyCheckV3CompletedEventHandler
        
        Public Event ActivateLicenseV3Completed As ActivateLicenseV3CompletedEventHandler
        
        Public Event ActivateLicenseConfirmV3Completed As ActivateLicenseConfirmV3CompletedEventHandler
        
        Public Event DeActivateLicenseV3Completed As DeActivateLicenseV3CompletedEventHandler
        
        Public Event ConnectionTestV3Completed As ConnectionTestV3CompletedEventHandler
        
        Public Event CheckKeyCompleted As CheckKeyCompletedEventHandler
        
        ''' <summary>
        ''' SOAPAction, request and response namespaces, and literal wrapped style must match the
        ''' server's contract. Invoke reads this attribute to build the envelope, so renaming the
        ''' method in the string below without matching the attribute breaks the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.galriro.com/webservices/VersionCheck", RequestNamespace:="http://www.galriro.com/webservices", ResponseNamespace:="http://www.galriro.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersionCheck(ByVal ProductID As String) As VersionInfo
            ' Invoke maps the argument array to this method's parameters by position. A SOAP fault
            ' or transport failure is thrown here to the caller.
            Dim results() As Object = Me.Invoke("VersionCheck", New Object() {ProductID})
            ' Element 0 of the results holds the return value. Any out parameters would follow it.
            Return CType(results(0),VersionInfo)
        End Function
        
        Public Overloads Sub VersionCheckAsync(ByVal ProductID As String)
            Me.VersionCheckAsync(ProductID, Nothing)
        End Sub
        
        Public Overloads Sub VersionCheckAsync(ByVal ProductID As String, ByVal userState As Object)
            If (Me.VersionCheckOperationCompleted Is Nothing) Then
                Me.VersionCheckOperationCompleted = AddressOf Me.OnVersionCheckOperationCompleted
            End If
            ' InvokeAsync returns at once. The userState given here comes back in the completed
            ' event's args and is also the value CancelAsync uses to find the call.
            Me.InvokeAsync("VersionCheck", New Object() {ProductID}, Me.VersionCheckOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class posts this callback through the synchronization context that was current
        ''' when the async call started. In Windows Forms, that means it runs on the UI thread if
        ''' the call began there.
        ''' </summary>
        Private Sub OnVersionCheckOperationCompleted(ByVal arg As Object)
            ' VersionCheckCompletedEvent is the hidden delegate field that Visual Basic makes for
            ' the event. Testing it skips building args when nobody listens.
            If (Not (Me.VersionCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The error and cancel flag are passed on with the raw results, so a handler must
                ' check them before it reads a result.
                RaiseEvent VersionCheckCompleted(Me, New VersionCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request object is serialized by XmlSerializer as one child element of the wrapped
        ''' request. The reply is a Long rather than a message object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.galriro.com/webservices/KeyCheckV3", RequestNamespace:="http://www.galriro.com/webservices", ResponseNamespace:="http://www.galriro.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KeyCheckV3(ByVal oAL As objActivateLicenseV3) As Long
            Dim results() As Object = Me.Invoke("KeyCheckV3", New Object() {oAL})
            ' The boxed reply is converted to Long here, so a reply that cannot convert throws at
            ' this line and not inside Invoke.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub KeyCheckV3Async(ByVal oAL As objActivateLicenseV3)
            Me.KeyCheckV3Async(oAL, Nothing)
        End Sub
        
        Public Overloads Sub KeyCheckV3Async(ByVal oAL As objActivateLicenseV3, ByVal userState As Object)
            If (Me.KeyCheckV3OperationCompleted Is Nothing) Then
                Me.KeyCheckV3OperationCompleted = AddressOf Me.OnKeyCheckV3OperationCompleted
            End If
            Me.InvokeAsync("KeyCheckV3", New Object() {oAL}, Me.KeyCheckV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnKeyCheckV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.KeyCheckV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent KeyCheckV3Completed(Me, New KeyCheckV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.galriro.com/webservices/ActivateLicenseV3", RequestNamespace:="http://www.galriro.com/webservices", ResponseNamespace:="http://www.galriro.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateLicenseV3(ByVal oAL As objActivateLicenseV3) As ReturnMessageV3
            Dim results() As Object = Me.Invoke("ActivateLicenseV3", New Object() {oAL})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Overloads Sub ActivateLicenseV3Async(ByVal oAL As objActivateLicenseV3)
            Me.ActivateLicenseV3Async(oAL, Nothing)
        End Sub
        
        Public Overloads Sub ActivateLicenseV3Async(ByVal oAL As objActivateLicenseV3, ByVal userState As Object)
            If (Me.ActivateLicenseV3OperationCompleted Is Nothing) Then
                Me.ActivateLicenseV3OperationCompleted = AddressOf Me.OnActivateLicenseV3OperationCompleted
            End If
            Me.InvokeAsync("ActivateLicenseV3", New Object() {oAL}, Me.ActivateLicenseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateLicenseV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateLicenseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateLicenseV3Completed(Me, New ActivateLicenseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three plain strings make up the request. Their order in the array below must match this
        ''' signature, because Invoke pairs values with parameters by position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.galriro.com/webservices/ActivateLicenseConfirmV3", RequestNamespace:="http://www.galriro.com/webservices", ResponseNamespace:="http://www.galriro.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateLicenseConfirmV3(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String) As ReturnMessageV3
            Dim results() As Object = Me.Invoke("ActivateLicenseConfirmV3", New Object() {ProductID, KeyName, ComputerName})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Overloads Sub ActivateLicenseConfirmV3Async(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String)
            Me.ActivateLicenseConfirmV3Async(ProductID, KeyName, ComputerName, Nothing)
        End Sub
        
        Public Overloads Sub ActivateLicenseConfirmV3Async(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String, ByVal userState As Object)
            If (Me.ActivateLicenseConfirmV3OperationCompleted Is Nothing) Then
                Me.ActivateLicenseConfirmV3OperationCompleted = AddressOf Me.OnActivateLicenseConfirmV3OperationCompleted
            End If
            Me.InvokeAsync("ActivateLicenseConfirmV3", New Object() {ProductID, KeyName, ComputerName}, Me.ActivateLicenseConfirmV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateLicenseConfirmV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateLicenseConfirmV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateLicenseConfirmV3Completed(Me, New ActivateLicenseConfirmV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This takes the same three identifying strings as ActivateLicenseConfirmV3 and returns
        ''' the same message type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.galriro.com/webservices/DeActivateLicenseV3", RequestNamespace:="http://www.galriro.com/webservices", ResponseNamespace:="http://www.galriro.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeActivateLicenseV3(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String) As ReturnMessageV3
            Dim results() As Object = Me.Invoke("DeActivateLicenseV3", New Object() {ProductID, KeyName, ComputerName})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Overloads Sub DeActivateLicenseV3Async(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String)
            Me.DeActivateLicenseV3Async(ProductID, KeyName, ComputerName, Nothing)
        End Sub
        
        Public Overloads Sub DeActivateLicenseV3Async(ByVal ProductID As String, ByVal KeyName As String, ByVal ComputerName As String, ByVal userState As Object)
            If (Me.DeActivateLicenseV3OperationCompleted Is Nothing) Then
                Me.DeActivateLicenseV3OperationCompleted = AddressOf Me.OnDeActivateLicenseV3OperationCompleted
            End If
            Me.InvokeAsync("DeActivateLicenseV3", New Object() {ProductID, KeyName, ComputerName}, Me.DeActivateLicenseV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnDeActivateLicenseV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.DeActivateLicenseV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeActivateLicenseV3Completed(Me, New DeActivateLicenseV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.galriro.com/webservices/ConnectionTestV3", RequestNamespace:="http://www.galriro.com/webservices", ResponseNamespace:="http://www.galriro.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ConnectionTestV3() As ReturnMessageV3
            ' New Object(-1) {} is a zero-length array, since -1 is the upper bound. The operation
            ' takes no parameters, but Invoke still needs an argument array.
            Dim results() As Object = Me.Invoke("ConnectionTestV3", New Object(-1) {})
            Return CType(results(0),ReturnMessageV3)
        End Function
        
        Public Overloads Sub ConnectionTestV3Async()
            Me.ConnectionTestV3Async(Nothing)
        End Sub
        
        Public Overloads Sub ConnectionTestV3Async(ByVal userState As Object)
            If (Me.ConnectionTestV3OperationCompleted Is Nothing) Then
                Me.ConnectionTestV3OperationCompleted = AddressOf Me.OnConnectionTestV3OperationCompleted
            End If
            ' The async form passes the same empty argument array, so the completion handler
            ' receives only the return value.
            Me.InvokeAsync("ConnectionTestV3", New Object(-1) {}, Me.ConnectionTestV3OperationCompleted, userState)
        End Sub
        
        Private Sub OnConnectionTestV3OperationCompleted(ByVal arg As Object)
            If (Not (Me.ConnectionTestV3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ConnectionTestV3Completed(Me, New ConnectionTestV3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes its identifiers as separate strings (ProductCode, RegName,
        ''' ComputerName) rather than the request object KeyCheckV3 uses. Both return a Long.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.galriro.com/webservices/CheckKey", RequestNamespace:="http://www.galriro.com/webservices", ResponseNamespace:="http://www.galriro.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckKey(ByVal ProductCode As String, ByVal RegName As String, ByVal ComputerName As String) As Long
            Dim results() As Object = Me.Invoke("CheckKey", New Object() {ProductCode, RegName, ComputerName})
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub CheckKeyAsync(ByVal ProductCode As String, ByVal RegName As String, ByVal ComputerName As String)
            Me.CheckKeyAsync(ProductCode, RegName, ComputerName, Nothing)
        End Sub
        
        Public Overloads Sub CheckKeyAsync(ByVal ProductCode As String, ByVal RegName As String, ByVal ComputerName As String, ByVal userState As Object)
            If (Me.CheckKeyOperationCompleted Is Nothing) Then
                Me.CheckKeyOperationCompleted = AddressOf Me.OnCheckKeyOperationCompleted
            End If
            Me.InvokeAsync("CheckKey", New Object() {ProductCode, RegName, ComputerName}, Me.CheckKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckKeyCompleted(Me, New CheckKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This only forwards to the base class. A cancelled call still reaches its completion
        ''' handler, which raises the event with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' The check is by host and port only: it returns True for the host localhost on a port of
        ''' 1024 or higher, compared without regard to case.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False here instead of reaching the Uri constructor.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws for a relative or malformed string. That exception
            ' escapes from both the constructor and the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port supplies the scheme default when the URL names no port. Example: http on
            ' host LOCALHOST with port 8080 gives True, while http on localhost with no port reads
            ' as port 80 and gives False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
