' Defines SOAP client plumbing for two services: completion-argument classes that carry the
' outcome of asynchronous cancellation calls, and a registration client with its XML message
' types. Each client method serializes one request object as the whole SOAP body, sends it with
' Invoke or InvokeAsync, and casts the first returned element to the matching response type.
' Asynchronous calls go through a cached per-operation SendOrPostCallback to a private handler
' that wraps the raw results in a typed event-args object and raises the public Completed event.
' Reading Result on those args rethrows any error or cancellation. The registration client also
' tracks whether default credentials were chosen by the caller, so changing the endpoint URL can
' undo only the automatic choice.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace cancelacion
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous sign_cancel call to Completed-event handlers; the
    ''' Friend constructor limits creation to this assembly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class sign_cancelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Objects deserialized from the response; element 0 is the response body. The array
        ''' reference is stored as passed in.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception, cancelled and userState go to the base class, which exposes them as Error,
        ''' Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As sign_cancelResponse
            Get
                ' Throws before any cast: a failed call raises TargetInvocationException wrapping
                ' Error, and a cancelled call raises InvalidOperationException, so results is read
                ' only after a successful completion.
                Me.RaiseExceptionIfNecessary
                ' CType throws InvalidCastException if element 0 is another type; a Nothing
                ' element yields Nothing.
                Return CType(Me.results(0),sign_cancelResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same completion pattern as the sign_cancel arguments, typed for get_receiptResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class get_receiptCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As get_receiptResponse
            Get
                ' Failure or cancellation is rethrown here, not when the event fires, so handlers
                ' that never read Result never see the error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_receiptResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for the cancel operation; Result is typed as cancelResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cancelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As cancelResponse
            Get
                ' Error and Cancelled can be checked first to avoid the exception this raises.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),cancelResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for get_out_related; Result is typed as get_out_relatedResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class get_out_relatedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As get_out_relatedResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),get_out_relatedResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for out_cancel; Result is typed as out_cancelResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class out_cancelCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As out_cancelResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),out_cancelResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for out_accept_reject; Result is typed as out_accept_rejectResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class out_accept_rejectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As out_accept_rejectResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),out_accept_rejectResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for accept_reject; Result is typed as accept_rejectResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class accept_rejectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As accept_rejectResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),accept_rejectResponse)
            End Get
        End Property
    End Class
    
End Namespace

Namespace registrar
    
    ''' <summary>
    ''' SOAP-over-HTTP client for the registration service. WebServiceBinding sets the binding name
    ''' and the XML namespace that qualifies every request and response element below. Each of the
    ''' five operations has a blocking form and an event-based asynchronous form.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class RegistrationSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Delegate for edit completions; it is created on the first editAsync call and reused, so
        ''' every edit call finishes in OneditOperationCompleted.
        ''' </summary>
        Private editOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for add, created lazily like the edit one.
        ''' </summary>
        Private addOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for assign.
        ''' </summary>
        Private assignOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for switch.
        ''' </summary>
        Private switchOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for get.
        ''' </summary>
        Private getOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once the caller sets UseDefaultCredentials, or when the constructor finds a
        ''' non-local URL. While it is False, moving Url off localhost clears the automatically
        ''' enabled default credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings. This assignment runs the shadowed Url
            ' setter while the base URL is not yet local, so it leaves credentials alone.
            Me.Url = Global.DLLZaltafen.My.MySettings.Default.DLLZaltafen_registration_RegistrationSOAP
            ' For a localhost endpoint on port 1024 or above, the current Windows credentials are
            ' sent.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the assignment above: the shadowed setter just marked the choice as
                ' explicit, and this records that it was automatic instead.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other endpoint is treated as if the caller had decided, so later Url changes
                ' never alter the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that switching from a local endpoint to a remote one can revoke
        ''' default credentials that were enabled automatically.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the base URL has host localhost and port 8080, the flag is False, and
                ' the new value is a remote host on port 443. All three tests pass, so default
                ' credentials are turned off. If the new value were localhost on port 9000, the
                ' last test fails and the setting stays.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False. Moving
                    ' back to localhost later does not re-enable default credentials, because only
                    ' the constructor turns them on.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The URL is stored even when the credential logic changes nothing.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment is recorded as the caller's decision.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From now on, Url changes leave the credential setting untouched.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised once per completed editAsync call, through the callback InvokeAsync posts.
        ''' Handlers must be attached before the call finishes, or the result is discarded.
        ''' </summary>
        Public Event editCompleted As editCompletedEventHandler
        
        Public Event addCompleted As addCompletedEventHandler
        
        Public Event assignCompleted As assignCompletedEventHandler
        
        Public Event switchCompleted As switchCompletedEventHandler
        
        Public Event getCompleted As getCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal with Bare parameters: edit1 itself becomes the single body element
        ''' named edit, not a wrapper around it. The editResponse body element is deserialized into
        ''' results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("edit", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function edit(<System.Xml.Serialization.XmlElementAttribute("edit", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal edit1 As edit) As <System.Xml.Serialization.XmlElementAttribute("editResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> editResponse
            ' Invoke blocks until the reply arrives. A SOAP fault surfaces as SoapException and
            ' transport failures as WebException, both thrown to the caller.
            Dim results() As Object = Me.Invoke("edit", New Object() {edit1})
            ' The operation has a single output element, so only index 0 is read.
            Return CType(results(0),editResponse)
        End Function
        
        ''' <summary>
        ''' Starts edit without caller state; the two-argument overload does the work.
        ''' </summary>
        Public Overloads Sub editAsync(ByVal edit1 As edit)
            Me.editAsync(edit1, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is passed unchanged to the Completed event's UserState and is the value
        ''' CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub editAsync(ByVal edit1 As edit, ByVal userState As Object)
            ' The delegate is built only once per client instance.
            If (Me.editOperationCompleted Is Nothing) Then
                Me.editOperationCompleted = AddressOf Me.OneditOperationCompleted
            End If
            ' Returns immediately; the response or error is delivered later to the cached
            ' callback.
            Me.InvokeAsync("edit", New Object() {edit1}, Me.editOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs that InvokeAsync hands to the callback.
        ''' </summary>
        Private Sub OneditOperationCompleted(ByVal arg As Object)
            ' editCompletedEvent is the backing delegate VB creates for the editCompleted event.
            ' With no subscribers, results and errors are dropped without being observed.
            If (Not (Me.editCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into typed args; no exception
                ' is thrown here, only when a handler reads Result.
                RaiseEvent editCompleted(Me, New editCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same Bare document/literal mapping as edit: add1 is the whole body element add, and
        ''' addResponse comes back as results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("add", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function add(<System.Xml.Serialization.XmlElementAttribute("add", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal add1 As add) As <System.Xml.Serialization.XmlElementAttribute("addResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> addResponse
            Dim results() As Object = Me.Invoke("add", New Object() {add1})
            Return CType(results(0),addResponse)
        End Function
        
        Public Overloads Sub addAsync(ByVal add1 As add)
            Me.addAsync(add1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily caches its completion delegate, then queues the add request with the caller's
        ''' state.
        ''' </summary>
        Public Overloads Sub addAsync(ByVal add1 As add, ByVal userState As Object)
            If (Me.addOperationCompleted Is Nothing) Then
                Me.addOperationCompleted = AddressOf Me.OnaddOperationCompleted
            End If
            Me.InvokeAsync("add", New Object() {add1}, Me.addOperationCompleted, userState)
        End Sub
        
        Private Sub OnaddOperationCompleted(ByVal arg As Object)
            ' Skips the wrap when no handler is attached to addCompleted.
            If (Not (Me.addCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent addCompleted(Me, New addCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking assign call; the assignResponse returned wraps an AssingResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("assign", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function assign(<System.Xml.Serialization.XmlElementAttribute("assign", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal assign1 As assign) As <System.Xml.Serialization.XmlElementAttribute("assignResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> assignResponse
            Dim results() As Object = Me.Invoke("assign", New Object() {assign1})
            Return CType(results(0),assignResponse)
        End Function
        
        Public Overloads Sub assignAsync(ByVal assign1 As assign)
            Me.assignAsync(assign1, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous assign reports through assignCompleted via OnassignOperationCompleted.
        ''' </summary>
        Public Overloads Sub assignAsync(ByVal assign1 As assign, ByVal userState As Object)
            If (Me.assignOperationCompleted Is Nothing) Then
                Me.assignOperationCompleted = AddressOf Me.OnassignOperationCompleted
            End If
            Me.InvokeAsync("assign", New Object() {assign1}, Me.assignOperationCompleted, userState)
        End Sub
        
        Private Sub OnassignOperationCompleted(ByVal arg As Object)
            ' Raises assignCompleted only when it has subscribers.
            If (Not (Me.assignCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent assignCompleted(Me, New assignCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Brackets are needed because Switch is a VB keyword; the SOAP action and element name
        ''' remain switch.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("switch", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function [switch](<System.Xml.Serialization.XmlElementAttribute("switch", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal switch1 As [switch]) As <System.Xml.Serialization.XmlElementAttribute("switchResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> switchResponse
            Dim results() As Object = Me.Invoke("switch", New Object() {switch1})
            Return CType(results(0),switchResponse)
        End Function
        
        Public Overloads Sub switchAsync(ByVal switch1 As [switch])
            Me.switchAsync(switch1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous switch; userState identifies the call for cancellation and in the
        ''' completion args.
        ''' </summary>
        Public Overloads Sub switchAsync(ByVal switch1 As [switch], ByVal userState As Object)
            If (Me.switchOperationCompleted Is Nothing) Then
                Me.switchOperationCompleted = AddressOf Me.OnswitchOperationCompleted
            End If
            Me.InvokeAsync("switch", New Object() {switch1}, Me.switchOperationCompleted, userState)
        End Sub
        
        Private Sub OnswitchOperationCompleted(ByVal arg As Object)
            ' Raises switchCompleted only when it has subscribers; otherwise the result is
            ' discarded.
            If (Not (Me.switchCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent switchCompleted(Me, New switchCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Brackets are needed because Get is a VB keyword. The reply's getResult carries a message
        ''' and the users list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function [get](<System.Xml.Serialization.XmlElementAttribute("get", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal get1 As [get]) As <System.Xml.Serialization.XmlElementAttribute("getResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> getResponse
            Dim results() As Object = Me.Invoke("get", New Object() {get1})
            Return CType(results(0),getResponse)
        End Function
        
        Public Overloads Sub getAsync(ByVal get1 As [get])
            Me.getAsync(get1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous get, completing through OngetOperationCompleted.
        ''' </summary>
        Public Overloads Sub getAsync(ByVal get1 As [get], ByVal userState As Object)
            If (Me.getOperationCompleted Is Nothing) Then
                Me.getOperationCompleted = AddressOf Me.OngetOperationCompleted
            End If
            Me.InvokeAsync("get", New Object() {get1}, Me.getOperationCompleted, userState)
        End Sub
        
        Private Sub OngetOperationCompleted(ByVal arg As Object)
            ' Raises getCompleted only when it has subscribers.
            If (Not (Me.getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getCompleted(Me, New getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards userState to the base class, which aborts the pending call started with that
        ''' same state. Its Completed event then reports Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an endpoint as local only when its host is localhost (compared
        ''' case-insensitively) and its port is 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or empty text counts as not local, without any parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for text that is not an absolute URI,
            ' and that exception propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for edit. Every property is IsNullable, so a Nothing value is written as an
    ''' element marked xsi:nil rather than omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class edit
        
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        Private statusField As String
        
        ''' <summary>
        ''' Sent as base64 text inside the cer element. Nothing produces a nil element and a
        ''' zero-length array produces an empty one.
        ''' </summary>
        Private cerField() As Byte
        
        ''' <summary>
        ''' Encoded the same way as cer.
        ''' </summary>
        Private keyField() As Byte
        
        Private passphraseField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
            Get
                Return Me.cerField
            End Get
            Set
                Me.cerField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property passphrase() As String
            Get
                Return Me.passphraseField
            End Get
            Set
                Me.passphraseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of the users list. It is qualified with a different XML namespace than the request
    ''' and response wrappers, so the deserializer matches only elements in that namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ResellerUser
        
        Private statusField As String
        
        Private counterField As String
        
        Private taxpayer_idField As String
        
        Private creditField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' xs:integer is unbounded, so the value is kept as text and cannot overflow a .NET numeric
        ''' type; parse it before any arithmetic.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", IsNullable:=true)>  _
        Public Property counter() As String
            Get
                Return Me.counterField
            End Get
            Set
                Me.counterField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also xs:integer kept as text, like counter.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", IsNullable:=true)>  _
        Public Property credit() As String
            Get
                Return Me.creditField
            End Get
            Set
                Me.creditField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Payload of a get reply: a message plus the list of users.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class RegistrationListResult
        
        Private messageField As String
        
        Private usersField() As ResellerUser
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a users wrapper element with one ResellerUser child per entry. A nil
        ''' wrapper deserializes to Nothing, and an empty wrapper deserializes to a zero-length
        ''' array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(IsNullable:=true)>  _
        Public Property users() As ResellerUser()
            Get
                Return Me.usersField
            End Get
            Set
                Me.usersField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body element for get; its only child holds the list result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class getResponse
        
        Private getResultField As RegistrationListResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property getResult() As RegistrationListResult
            Get
                Return Me.getResultField
            End Get
            Set
                Me.getResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for get, made of three nullable strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class [get]
        
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of a switch call: a message and an optional success flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class SwitchResult
        
        Private messageField As String
        
        ''' <summary>
        ''' Nullable so that a missing or nil success element can be told apart from False.
        ''' </summary>
        Private successField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Backing field for successSpecified, which the serializer consults for success.
        ''' </summary>
        Private successFieldSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property success() As System.Nullable(Of Boolean)
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept out of the XML by XmlIgnore. XmlSerializer writes success only when this is True,
        ''' and sets it to True when a success element is read. When building a SwitchResult by
        ''' hand, set both properties.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property successSpecified() As Boolean
            Get
                Return Me.successFieldSpecified
            End Get
            Set
                Me.successFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body element for switch, wrapping one SwitchResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class switchResponse
        
        Private switchResultField As SwitchResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property switchResult() As SwitchResult
            Get
                Return Me.switchResultField
            End Get
            Set
                Me.switchResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for switch. The first three properties lack IsNullable, so a Nothing value
    ''' omits the element entirely; type_user is written as a nil element instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class [switch]
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        Private type_userField As String
        
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property type_user() As String
            Get
                Return Me.type_userField
            End Get
            Set
                Me.type_userField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of an assign call. success follows the same Specified pattern as SwitchResult, and
    ''' credit is xs:integer text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class AssingResult
        
        Private successField As System.Nullable(Of Boolean)
        
        Private successFieldSpecified As Boolean
        
        Private creditField As String
        
        Private messageField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property success() As System.Nullable(Of Boolean)
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        ''' <summary>
        ''' success is serialized only while this is True; deserialization sets it when the element
        ''' is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property successSpecified() As Boolean
            Get
                Return Me.successFieldSpecified
            End Get
            Set
                Me.successFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as text because xs:integer has no fixed range.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", IsNullable:=true)>  _
        Public Property credit() As String
            Get
                Return Me.creditField
            End Get
            Set
                Me.creditField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response body element for assign, wrapping one AssingResult.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Public Class assignResponse
        
        Private assignResultField As AssingResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property assignResult() As AssingResult
            Get
                Return Me.assignResultField
            End Get
            Set
                Me.assignResultField = value
            End Set
        End Property
    End Class
    
End Namespace
