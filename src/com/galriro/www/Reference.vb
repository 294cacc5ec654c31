Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.galriro.www
    
    ''' <summary>
    ''' Defines the data exchanged with the update and licensing web service and the completion
    ''' arguments for its background calls. VersionInfo, ReturnMessageV3 and objActivateLicenseV3
    ''' are plain property bags that the XML serializer fills from, or writes to, SOAP messages in
    ''' the service namespace, with each public read-write property mapping to one element of the
    ''' same name. When an asynchronous call finishes, each CompletedEventArgs class receives the
    ''' raw results array, any error and the cancel flag, and its Result property returns the first
    ''' result cast to that operation's return type. The delegates at the end are the handler
    ''' signatures for those completion events. The classes share no state, and each instance holds
    ''' only its own fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3031"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.galriro.com/webservices"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersionInfo
        
        ''' <summary>
        ''' The version is kept as received text: nothing here parses or checks it, and an element
        ''' missing from the response leaves it Nothing.
        ''' </summary>
        Private versionStringField As String
        
        Private productPageURLField As String
        
        Private downloadURLField As String
        
        Private clickOnceURLField As String
        
        Private updateInfoField As String
        
        ''' <summary>
        ''' The XML serializer reads and writes this through the public getter and setter, so the
        ''' property name must match the element name the service sends.
        ''' </summary>
        Public Property VersionString() As String
            Get
                Return Me.versionStringField
            End Get
            Set
                Me.versionStringField = value
            End Set
        End Property
        
        Public Property ProductPageURL() As String
            Get
                Return Me.productPageURLField
            End Get
            Set
                Me.productPageURLField = value
            End Set
        End Property
        
        Public Property DownloadURL() As String
            Get
                Return Me.downloadURLField
            End Get
            Set
                Me.downloadURLField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is independent of DownloadURL, and either may be Nothing, so callers must check
        ''' each one before using it.
        ''' </summary>
        Public Property ClickOnceURL() As String
            Get
                Return Me.clickOnceURLField
            End Get
            Set
                Me.clickOnceURLField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This is free text from the service. No length or format rule is enforced here.
        ''' </summary>
        Public Property UpdateInfo() As String
            Get
                Return Me.updateInfoField
            End Get
            Set
                Me.updateInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This is the common reply for activation, activation confirmation, deactivation and
    ''' connection tests, because four of the CompletedEventArgs classes below cast their result to
    ''' this type.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3031"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.galriro.com/webservices"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReturnMessageV3
        
        ''' <summary>
        ''' This defaults to False, so a reply that lacks the Succeeded element reads as a failure
        ''' rather than a success.
        ''' </summary>
        Private succeededField As Boolean
        
        Private messageField As String
        
        ''' <summary>
        ''' This is held as a raw Long and is 0 when the element is absent. No conversion happens in
        ''' this class.
        ''' </summary>
        Private expDateBinField As Long
        
        Public Property Succeeded() As Boolean
            Get
                Return Me.succeededField
            End Get
            Set
                Me.succeededField = value
            End Set
        End Property
        
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Callers get the stored number unchanged and must do any interpretation themselves.
        ''' </summary>
        Public Property ExpDateBin() As Long
            Get
                Return Me.expDateBinField
            End Get
            Set
                Me.expDateBinField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This is the request payload for activation, carrying the key, the product and details of the
    ''' computer. No property is validated before it is serialized, and by default the XML
    ''' serializer leaves out string properties that are still Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3031"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.galriro.com/webservices"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class objActivateLicenseV3
        
        Private keyNameField As String
        
        Private productIDField As String
        
        Private computerNameField As String
        
        Private oSFullNameField As String
        
        Private oSPlatformField As String
        
        Private oSVersionField As String
        
        ''' <summary>
        ''' This is a Long, so values beyond the Integer range fit. It stays 0 if never set, and 0
        ''' is then sent as-is.
        ''' </summary>
        Private totalPhysicalMemoryMBField As Long
        
        Public Property KeyName() As String
            Get
                Return Me.keyNameField
            End Get
            Set
                Me.keyNameField = value
            End Set
        End Property
        
        Public Property ProductID() As String
            Get
                Return Me.productIDField
            End Get
            Set
                Me.productIDField = value
            End Set
        End Property
        
        Public Property ComputerName() As String
            Get
                Return Me.computerNameField
            End Get
            Set
                Me.computerNameField = value
            End Set
        End Property
        
        Public Property OSFullName() As String
            Get
                Return Me.oSFullNameField
            End Get
            Set
                Me.oSFullNameField = value
            End Set
        End Property
        
        Public Property OSPlatform() As String
            Get
                Return Me.oSPlatformField
            End Get
            Set
                Me.oSPlatformField = value
            End Set
        End Property
        
        Public Property OSVersion() As String
            Get
                Return Me.oSVersionField
            End Get
            Set
                Me.oSVersionField = value
            End Set
        End Property
        
        Public Property TotalPhysicalMemoryMB() As Long
            Get
                Return Me.totalPhysicalMemoryMBField
            End Get
            Set
                Me.totalPhysicalMemoryMBField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This carries the outcome of a background version check to its handler. The constructor is
    ''' Friend, so only code in this assembly can create it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class VersionCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The base class keeps the error, the cancel flag and the caller's state object. The
        ''' results array reference is stored as given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As VersionInfo
            Get
                ' This throws TargetInvocationException wrapping Error when an error was recorded,
                ' or InvalidOperationException when the call was cancelled. Handlers must check
                ' e.Error and e.Cancelled before reading Result, and the results array is never
                ' indexed in those cases.
                Me.RaiseExceptionIfNecessary
                ' Only index 0 is read. A Nothing entry comes back as Nothing, and an entry of
                ' another type fails with InvalidCastException.
                Return CType(Me.results(0),VersionInfo)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This is the completion argument for the V3 key check, whose single result is a number rather
    ''' than a message object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class KeyCheckV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' CType turns a Nothing entry into 0 instead of throwing, so a missing value is
        ''' indistinguishable from a returned 0.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This carries the activation outcome. Success or failure is reported through Succeeded and
    ''' Message in the returned object, separately from transport errors reported through Error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ActivateLicenseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' As with the other Result properties, the error or cancel check runs before the cast, so
        ''' a failed call never reaches the array.
        ''' </summary>
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Activation confirmation is a separate service operation from activation, even though both
    ''' return the same ReturnMessageV3 shape.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ActivateLicenseConfirmV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A successful call can still carry Succeeded False, so handlers need both the Error check
        ''' and the Succeeded check.
        ''' </summary>
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This carries the deactivation outcome in the same reply shape as activation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DeActivateLicenseV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this inside a handler for a cancelled call throws rather than returning Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This carries the result of a connection test. Reaching the service and receiving a reply
    ''' makes Error Nothing, while Succeeded in the result still reports the service's own verdict.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ConnectionTestV3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Only the first element of results is used, even if more elements are present.
        ''' </summary>
        Public ReadOnly Property Result() As ReturnMessageV3
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnMessageV3)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This is the completion argument for the CheckKey operation, which is separate from the V3
    ''' key check but has the same Long result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CheckKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' As with the V3 key check, a Nothing entry converts to 0 instead of throwing.
        ''' </summary>
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers receive the sender together with the typed arguments, and must check Error and
    ''' Cancelled before reading Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031")>  _
    Public Delegate Sub VersionCheckCompletedEventHandler(ByVal sender As Object, ByVal e As VersionCheckCompletedEventArgs)
    
    ''' <summary>
    ''' This delegate's argument type matches the KeyCheckV3 completion class, so a handler written
    ''' for one operation cannot be attached to another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031")>  _
    Public Delegate Sub KeyCheckV3CompletedEventHandler(ByVal sender As Object, ByVal e As KeyCheckV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031")>  _
    Public Delegate Sub ActivateLicenseV3CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031")>  _
    Public Delegate Sub ActivateLicenseConfirmV3CompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseConfirmV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031")>  _
    Public Delegate Sub DeActivateLicenseV3CompletedEventHandler(ByVal sender As Object, ByVal e As DeActivateLicenseV3CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031")>  _
    Public Delegate Sub ConnectionTestV3CompletedEventHandler(ByVal sender As Object, ByVal e As ConnectionTestV3CompletedEventArgs)
    
    ''' <summary>
    ''' This is the handler signature for CheckKey completions. Its argument type is distinct from
    ''' the V3 key check's, even though both results are Long.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3031")>  _
    Public Delegate Sub CheckKeyCompletedEventHandler(ByVal sender As Object, ByVal e As CheckKeyCompletedEventArgs)
    
End Namespace
