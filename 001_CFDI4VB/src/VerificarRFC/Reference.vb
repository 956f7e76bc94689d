' Client for a SOAP registration service with four operations, edit, add, assign and get, each
' offered as a blocking call and as an event-based asynchronous call. A blocking call hands its
' request object to Invoke, which sends it as the bare body element and returns the reply, cast to
' the matching response class. An asynchronous call goes through InvokeAsync with a cached
' callback that repackages the outcome into typed event args and raises that operation's completed
' event. Url and UseDefaultCredentials share a flag so that credentials switched on automatically
' for a local endpoint are dropped when the client is pointed at a remote one.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace VerificarRFC
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class RegistrationSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This field and the three below hold one completion callback per operation; each is
        ''' created on the first asynchronous call of its operation and reused afterwards, so
        ''' repeated calls do not build a new delegate every time.
        ''' </summary>
        Private editOperationCompleted As System.Threading.SendOrPostCallback
        
        Private addOperationCompleted As System.Threading.SendOrPostCallback
        
        Private assignOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials are on because the constructor saw a local
        ''' endpoint; it becomes True once a caller sets UseDefaultCredentials or when the endpoint
        ''' was remote at construction, and the Url setter reads it to decide whether it may undo
        ''' the automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from the application settings entry, so the service address can
            ' change through configuration or by assigning Url later, without touching this class.
            Me.Url = My.MySettings.Default.CFDI3_VB_VerificarRFC_RegistrationSOAP
            ' A local endpoint, meaning host localhost on port 1024 or higher, gets default
            ' credentials switched on automatically.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the assignment above, because the shadowed
                ' UseDefaultCredentials setter sets the flag to True; resetting it to False marks
                ' the credentials as automatic so the Url setter may clear them later.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is True from the start, so later Url changes
                ' never touch UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url only when the object is used through a RegistrationSOAP
        ''' reference; code that reaches it through a base-class reference sets the base property
        ''' and skips this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The old address in MyBase.Url is tested before it is replaced. Example: old
                ' endpoint localhost on port 8080 with the flag False and a new remote address
                ' gives default credentials switched off; if the old endpoint was remote, or the
                ' caller set credentials explicitly, they are left as they are.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the flag stays False and the change is
                    ' not taken for an explicit caller choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, since the check needs the previous address still
                ' in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any write here, even of the value already in place, counts as an explicit choice, after
        ''' which the Url setter leaves credentials alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event editCompleted As editCompletedEventHandler
        
        '''<remarks/>
        Public Event addCompleted As addCompletedEventHandler
        
        '''<remarks/>
        Public Event assignCompleted As assignCompletedEventHandler
        
        '''<remarks/>
        Public Event getCompleted As getCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("edit", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function edit(<System.Xml.Serialization.XmlElementAttribute("edit", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal edit1 As edit) As <System.Xml.Serialization.XmlElementAttribute("editResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> editResponse
            ' Invoke serializes edit1 as the edit body element (literal use, bare parameters),
            ' blocks until the reply arrives and returns the deserialized body parts, of which
            ' element 0 is the editResponse; an error reply from the service or a transport
            ' failure surfaces as an exception from Invoke, not as a return value.
            Dim results() As Object = Me.Invoke("edit", New Object() {edit1})
            ' If results(0) is Nothing the cast yields Nothing, so callers should not assume a
            ' response object exists.
            Return CType(results(0),editResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub editAsync(ByVal edit1 As edit)
            ' Starts the call with Nothing as userState, so the completed event's UserState is
            ' Nothing and this call cannot be told apart from others started the same way.
            Me.editAsync(edit1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub editAsync(ByVal edit1 As edit, ByVal userState As Object)
            ' The callback is built once and cached; every later asynchronous edit reuses the same
            ' delegate.
            If (Me.editOperationCompleted Is Nothing) Then
                Me.editOperationCompleted = AddressOf Me.OneditOperationCompleted
            End If
            ' InvokeAsync returns at once; when the reply or an error arrives, the callback runs
            ' through the synchronization context captured at this call, such as the UI thread of
            ' a Windows Forms app. userState travels unchanged to the event, and the base class
            ' requires each pending call's non-Nothing userState to be distinct.
            Me.InvokeAsync("edit", New Object() {edit1}, Me.editOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for every asynchronous edit; arg is the InvokeCompletedEventArgs the base class
        ''' built for the finished call.
        ''' </summary>
        Private Sub OneditOperationCompleted(ByVal arg As Object)
            ' editCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' editCompleted event; with no subscriber the outcome, including any error, is dropped
            ' silently.
            If (Not (Me.editCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into editCompletedEventArgs,
                ' whose Result property rethrows a stored error when it is read.
                RaiseEvent editCompleted(Me, New editCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("add", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function add(<System.Xml.Serialization.XmlElementAttribute("add", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal add1 As add) As <System.Xml.Serialization.XmlElementAttribute("addResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> addResponse
            ' Same blocking pattern as edit: add1 goes out as the add element and the first
            ' returned part is read back as addResponse, whose addResult holds the outcome.
            Dim results() As Object = Me.Invoke("add", New Object() {add1})
            ' Yields Nothing when the first part is Nothing, as with edit.
            Return CType(results(0),addResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub addAsync(ByVal add1 As add)
            ' Shortcut that starts add with Nothing as userState.
            Me.addAsync(add1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub addAsync(ByVal add1 As add, ByVal userState As Object)
            ' Caches the add callback on first use so later asynchronous adds share it.
            If (Me.addOperationCompleted Is Nothing) Then
                Me.addOperationCompleted = AddressOf Me.OnaddOperationCompleted
            End If
            ' Returns immediately; the add callback fires later on the captured synchronization
            ' context with the given userState.
            Me.InvokeAsync("add", New Object() {add1}, Me.addOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base-class completion data for add into addCompletedEventArgs.
        ''' </summary>
        Private Sub OnaddOperationCompleted(ByVal arg As Object)
            ' Raises nothing when addCompleted has no subscriber, so an unobserved failure is
            ' lost.
            If (Not (Me.addCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw results array; the typed cast happens only when a handler reads
                ' Result.
                RaiseEvent addCompleted(Me, New addCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("assign", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function assign(<System.Xml.Serialization.XmlElementAttribute("assign", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal assign1 As assign) As <System.Xml.Serialization.XmlElementAttribute("assignResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> assignResponse
            ' Blocking assign call: assign1 is sent as the assign element and the first returned
            ' part is cast to assignResponse.
            Dim results() As Object = Me.Invoke("assign", New Object() {assign1})
            Return CType(results(0),assignResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub assignAsync(ByVal assign1 As assign)
            ' Starts assign with Nothing as userState.
            Me.assignAsync(assign1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub assignAsync(ByVal assign1 As assign, ByVal userState As Object)
            ' Caches the assign callback on first use.
            If (Me.assignOperationCompleted Is Nothing) Then
                Me.assignOperationCompleted = AddressOf Me.OnassignOperationCompleted
            End If
            ' Non-blocking; the outcome arrives through assignCompleted with this userState
            ' attached.
            Me.InvokeAsync("assign", New Object() {assign1}, Me.assignOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for assign; runs once per finished asynchronous assign call.
        ''' </summary>
        Private Sub OnassignOperationCompleted(ByVal arg As Object)
            ' Skips everything when no handler is attached to assignCompleted.
            If (Not (Me.assignCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args keep Error and Cancelled so a handler can check them before
                ' touching Result.
                RaiseEvent assignCompleted(Me, New assignCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function [get](<System.Xml.Serialization.XmlElementAttribute("get", [Namespace]:="http://facturacion.zaltafen.com/registration")> ByVal get1 As [get]) As <System.Xml.Serialization.XmlElementAttribute("getResponse", [Namespace]:="http://facturacion.zaltafen.com/registration")> getResponse
            ' Brackets are needed because get is a Visual Basic keyword; the call follows the same
            ' pattern, sending get1 as the get element and casting the first returned part to
            ' getResponse.
            Dim results() As Object = Me.Invoke("get", New Object() {get1})
            Return CType(results(0),getResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getAsync(ByVal get1 As [get])
            ' Starts get with Nothing as userState.
            Me.getAsync(get1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getAsync(ByVal get1 As [get], ByVal userState As Object)
            ' Caches the get callback on first use.
            If (Me.getOperationCompleted Is Nothing) Then
                Me.getOperationCompleted = AddressOf Me.OngetOperationCompleted
            End If
            ' Returns at once; the list result arrives later through getCompleted.
            Me.InvokeAsync("get", New Object() {get1}, Me.getOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for get; arg carries results, error, cancellation flag and user
        ''' state.
        ''' </summary>
        Private Sub OngetOperationCompleted(ByVal arg As Object)
            ' Without a getCompleted subscriber the result and any error are discarded.
            If (Not (Me.getCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds getCompletedEventArgs from the base-class data and raises the event with
                ' this client as sender.
                RaiseEvent getCompleted(Me, New getCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending call started with this same
            ' userState; its completed event then reports Cancelled, and reading Result throws.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an address as local only when its host is literally localhost, in any letter
        ''' case, and its port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string counts as not local, which also keeps New Uri from being
            ' given nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes New Uri throw UriFormatException, which
            ' reaches whoever called the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class edit
        
        ''' <summary>
        ''' Request body for edit; every property is marked IsNullable, so one left Nothing is still
        ''' sent, as an empty element flagged xsi:nil, rather than being omitted.
        ''' </summary>
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        ''' <summary>
        ''' Free text; nothing on this side restricts which status values are sent.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' cer and key are raw bytes that the base64Binary type makes XmlSerializer send as base64
        ''' text, so every 3 bytes become 4 characters: a 1,200-byte file becomes 1,600 characters.
        ''' </summary>
        Private cerField() As Byte
        
        Private keyField() As Byte
        
        ''' <summary>
        ''' Sent in the same request as key, as element text.
        ''' </summary>
        Private passphraseField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
            Get
                Return Me.cerField
            End Get
            Set
                Me.cerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class ResellerUser
        
        ''' <summary>
        ''' One user entry inside a list result; it lives in a different XML namespace from the
        ''' request and response wrappers, and deserialization matches elements only when each
        ''' class's namespace equals the one in the reply.
        ''' </summary>
        Private statusField As String
        
        ''' <summary>
        ''' Typed xs:integer in XML but held as String, so values of any size deserialize without
        ''' overflow; callers must parse it before doing arithmetic.
        ''' </summary>
        Private counterField As String
        
        Private taxpayer_idField As String
        
        ''' <summary>
        ''' Same String-for-integer mapping as counter.
        ''' </summary>
        Private creditField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", IsNullable:=true)>  _
        Public Property counter() As String
            Get
                Return Me.counterField
            End Get
            Set
                Me.counterField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class RegistrationListResult
        
        ''' <summary>
        ''' Text message returned alongside the users list.
        ''' </summary>
        Private messageField As String
        
        ''' <summary>
        ''' Serialized as a users wrapper element with one ResellerUser element per entry; because
        ''' of IsNullable a Nothing array appears as a nil wrapper while an empty array gives an
        ''' empty wrapper, so the two stay distinguishable.
        ''' </summary>
        Private usersField() As ResellerUser
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class getResponse
        
        ''' <summary>
        ''' Reply to get; getResult is Nothing when the element came back nil, so check it before
        ''' reading users.
        ''' </summary>
        Private getResultField As RegistrationListResult
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class [get]
        
        ''' <summary>
        ''' Request for get: reseller credentials plus a taxpayer id, each written as nil when left
        ''' Nothing.
        ''' </summary>
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class AssingResult
        
        ''' <summary>
        ''' success follows the Specified pattern: XmlSerializer writes or reads the success element
        ''' only together with successSpecified, which it sets True when a reply contains the
        ''' element.
        ''' </summary>
        Private successField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Backing value for successSpecified; never itself written to XML.
        ''' </summary>
        Private successFieldSpecified As Boolean
        
        ''' <summary>
        ''' Held as String for an xs:integer value, so large numbers fit; parse before use.
        ''' </summary>
        Private creditField As String
        
        Private messageField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property success() As System.Nullable(Of Boolean)
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property successSpecified() As Boolean
            Get
                Return Me.successFieldSpecified
            End Get
            Set
                ' When building this object to send, success is left out unless this is also set
                ' True.
                Me.successFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer", IsNullable:=true)>  _
        Public Property credit() As String
            Get
                Return Me.creditField
            End Get
            Set
                Me.creditField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class assignResponse
        
        ''' <summary>
        ''' Reply to assign; its outcome class is spelled AssingResult, and that spelling must stay
        ''' as the type stands.
        ''' </summary>
        Private assignResultField As AssingResult
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class assign
        
        ''' <summary>
        ''' These three elements have no XmlElement attribute, so a Nothing value is left out of the
        ''' request entirely instead of sent as nil; the names are username and password here, not
        ''' reseller_username as in the other requests.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        ''' <summary>
        ''' Typed xs:nonNegativeInteger, which admits only whole numbers of zero or more such as 25,
        ''' yet held as String so large counts fit without overflow.
        ''' </summary>
        Private creditField As String
        
        '''<remarks/>
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger", IsNullable:=true)>  _
        Public Property credit() As String
            Get
                Return Me.creditField
            End Get
            Set
                Me.creditField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class addResponse
        
        ''' <summary>
        ''' Carries a RegistrationResult, the same class editResponse uses, so add and edit outcomes
        ''' are read the same way.
        ''' </summary>
        Private addResultField As RegistrationResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property addResult() As RegistrationResult
            Get
                Return Me.addResultField
            End Get
            Set
                Me.addResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Partial Public Class RegistrationResult
        
        ''' <summary>
        ''' Outcome of add or edit: a message plus a success flag.
        ''' </summary>
        Private messageField As String
        
        ''' <summary>
        ''' Nothing until set; after deserialization check successSpecified to tell a missing
        ''' element from an explicit value.
        ''' </summary>
        Private successField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Set True by XmlSerializer when the success element is present; when sending, it must be
        ''' True for success to be written.
        ''' </summary>
        Private successFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property success() As System.Nullable(Of Boolean)
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class add
        
        ''' <summary>
        ''' Request for add: the reseller credentials and taxpayer id as in edit, plus type_user,
        ''' coupon and added, all free strings.
        ''' </summary>
        Private reseller_usernameField As String
        
        Private reseller_passwordField As String
        
        Private taxpayer_idField As String
        
        ''' <summary>
        ''' type_user, coupon and added are plain strings; nothing here limits their values.
        ''' </summary>
        Private type_userField As String
        
        Private couponField As String
        
        Private addedField As String
        
        ''' <summary>
        ''' Like in edit, cer and key travel as base64 text, about a third larger than the raw
        ''' bytes.
        ''' </summary>
        Private cerField() As Byte
        
        Private keyField() As Byte
        
        Private passphraseField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_username() As String
            Get
                Return Me.reseller_usernameField
            End Get
            Set
                Me.reseller_usernameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property reseller_password() As String
            Get
                Return Me.reseller_passwordField
            End Get
            Set
                Me.reseller_passwordField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property taxpayer_id() As String
            Get
                Return Me.taxpayer_idField
            End Get
            Set
                Me.taxpayer_idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property type_user() As String
            Get
                Return Me.type_userField
            End Get
            Set
                Me.type_userField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property coupon() As String
            Get
                Return Me.couponField
            End Get
            Set
                Me.couponField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property added() As String
            Get
                Return Me.addedField
            End Get
            Set
                Me.addedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property cer() As Byte()
            Get
                Return Me.cerField
            End Get
            Set
                Me.cerField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property key() As Byte()
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/registration")>  _
    Partial Public Class editResponse
        
        ''' <summary>
        ''' Reply to edit; editResult is Nothing when the element came back nil.
        ''' </summary>
        Private editResultField As RegistrationResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property editResult() As RegistrationResult
            Get
                Return Me.editResultField
            End Get
            Set
                Me.editResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class editCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Body parts of the finished call; index 0 is the editResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these; the base class keeps the error, the
        ''' cancellation flag and the user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As editResponse
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed and an InvalidOperationException when it was cancelled, so
                ' handlers should test Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Reached only on success; yields Nothing if the first part is Nothing.
                Return CType(Me.results(0),editResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class addCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Body parts of a finished add call; index 0 is the addResponse.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Called only from OnaddOperationCompleted; the base class stores error, cancellation and
        ''' user state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As addResponse
            Get
                ' Throws instead of returning when the add call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                ' Casts the first part to addResponse; its addResult holds message and success.
                Return CType(Me.results(0),addResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class assignCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Body parts of a finished assign call; index 0 is the assignResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As assignResponse
            Get
                ' Same guard as the other completed-event args: an error or cancellation turns the
                ' read of Result into an exception.
                Me.RaiseExceptionIfNecessary
                ' Casts the first part to assignResponse, whose assignResult reports success,
                ' credit and message.
                Return CType(Me.results(0),assignResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Body parts of a finished get call; index 0 is the getResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As getResponse
            Get
                ' Rethrows the stored error, or throws on cancellation, before any cast is tried.
                Me.RaiseExceptionIfNecessary
                ' Casts the first part to getResponse; its getResult holds the message and the
                ' users array.
                Return CType(Me.results(0),getResponse)
            End Get
        End Property
    End Class
    
End Namespace
