' Wraps a SOAP service as a client proxy: each remote operation gets a blocking function, two
' asynchronous starter overloads and a private completion handler that turns the base class's
' InvokeCompletedEventArgs into an operation-specific Completed event. Blocking calls hand the
' single request object to Invoke and cast the first returned element to the response type.
' Asynchronous calls pass a lazily cached callback and the caller's state to InvokeAsync. The
' constructor takes the endpoint from application settings. The shadowed Url and
' UseDefaultCredentials properties share one flag, so moving off a localhost endpoint switches
' default credentials off unless the caller set them.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace cancelacion
    
    ''' <summary>
    ''' Name and Namespace identify the service binding this class speaks. DebuggerStepThrough makes
    ''' the debugger step over these members rather than into them. The designer category makes the
    ''' class open as code instead of a design surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/cancel")>  _
    Public Class CancelSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One SendOrPostCallback per operation. Each stays Nothing until that operation's first
        ''' asynchronous call creates it, and is then reused for every later call on this instance.
        ''' The fields below follow the same rule for their own operation.
        ''' </summary>
        Private dmethodOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cancel_signatureOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_out_sat_statusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_out_pendingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_pendingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_sat_statusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_related_signatureOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_relatedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private query_pending_cancellationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private accept_reject_signatureOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sign_cancelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_receiptOperationCompleted As System.Threading.SendOrPostCallback
        
        Private cancelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_out_relatedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private out_cancelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private out_accept_rejectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private accept_rejectOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint. While it is False, the Url setter may switch default credentials off
        ''' when Url leaves a localhost endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so the protocol's own defaults exist before Url and
            ' credentials are set here.
            MyBase.New
            ' This assignment goes through the shadowed Url setter below while the flag still
            ' holds its default False. The setter's credential check therefore depends only on the
            ' base Url already in place, and it parses the settings value only if that earlier Url
            ' was itself local.
            Me.Url = My.MySettings.Default.DLLZaltafen_cancelacion_CancelSOAP
            ' A setting that is Nothing or empty counts as not local. Any other value that is not
            ' an absolute URI makes the Uri constructor throw UriFormatException, so a bad setting
            ' fails at construction instead of on the first call.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which also sets the flag to True.
                Me.UseDefaultCredentials = true
                ' This must follow the line above. It resets the flag to False so the
                ' constructor's choice counts as implicit, and a later move of Url to a remote
                ' host can undo it. Swapping the two lines would leave the flag True and keep
                ' default credentials on for the remote host.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With a remote endpoint the flag becomes True, so the Url setter never drops
                ' default credentials on this instance, even if Url later moves to localhost and
                ' back.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so the credential logic runs only when the property is
        ''' reached through a CancelSOAP-typed reference. Code holding the object as
        ''' SoapHttpClientProtocol sets the base Url directly and skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the old Url is on host localhost, port 8080, the flag is False and the
                ' new value names a remote host, so all three tests pass and default credentials
                ' are turned off. With the old Url on port 80 the first test fails and nothing
                ' changes. AndAlso short-circuits, so the new value is parsed only when both
                ' earlier tests pass.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to MyBase so the shadowed setter is bypassed and the flag stays
                    ' False. A later move back to localhost does not turn default credentials on
                    ' again.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned after the checks because they must read the previous base Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also Shadows. Any assignment through this type, even of the value already in place,
        ''' marks the choice as explicit and stops the Url setter from changing it.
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
        Public Event dmethodCompleted As dmethodCompletedEventHandler
        
        '''<remarks/>
        Public Event cancel_signatureCompleted As cancel_signatureCompletedEventHandler
        
        '''<remarks/>
        Public Event get_out_sat_statusCompleted As get_out_sat_statusCompletedEventHandler
        
        '''<remarks/>
        Public Event get_out_pendingCompleted As get_out_pendingCompletedEventHandler
        
        '''<remarks/>
        Public Event get_pendingCompleted As get_pendingCompletedEventHandler
        
        '''<remarks/>
        Public Event get_sat_statusCompleted As get_sat_statusCompletedEventHandler
        
        '''<remarks/>
        Public Event get_related_signatureCompleted As get_related_signatureCompletedEventHandler
        
        '''<remarks/>
        Public Event get_relatedCompleted As get_relatedCompletedEventHandler
        
        '''<remarks/>
        Public Event query_pending_cancellationCompleted As query_pending_cancellationCompletedEventHandler
        
        '''<remarks/>
        Public Event accept_reject_signatureCompleted As accept_reject_signatureCompletedEventHandler
        
        '''<remarks/>
        Public Event sign_cancelCompleted As sign_cancelCompletedEventHandler
        
        '''<remarks/>
        Public Event get_receiptCompleted As get_receiptCompletedEventHandler
        
        '''<remarks/>
        Public Event cancelCompleted As cancelCompletedEventHandler
        
        '''<remarks/>
        Public Event get_out_relatedCompleted As get_out_relatedCompletedEventHandler
        
        '''<remarks/>
        Public Event out_cancelCompleted As out_cancelCompletedEventHandler
        
        '''<remarks/>
        Public Event out_accept_rejectCompleted As out_accept_rejectCompletedEventHandler
        
        '''<remarks/>
        Public Event accept_rejectCompleted As accept_rejectCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("dmethod", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function dmethod(<System.Xml.Serialization.XmlElementAttribute("dmethod", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal dmethod1 As dmethod) As <System.Xml.Serialization.XmlElementAttribute("dmethodResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> dmethodResponse
            ' The string must equal this function's name, since Invoke finds the method's SOAP
            ' attributes by it. With Bare style and literal use, dmethod1 becomes the whole body
            ' element. The call blocks until the reply or the inherited Timeout. A SOAP fault
            ' arrives as a SoapException and nothing is returned.
            Dim results() As Object = Me.Invoke("dmethod", New Object() {dmethod1})
            ' Results holds the deserialized reply body. Its only entry, at index 0, is the
            ' dmethodResponse element.
            Return CType(results(0),dmethodResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub dmethodAsync(ByVal dmethod1 As dmethod)
            ' Delegates with Nothing as user state, so the Completed event for this call reports
            ' UserState as Nothing, and concurrent dmethod calls cannot be told apart by state.
            Me.dmethodAsync(dmethod1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub dmethodAsync(ByVal dmethod1 As dmethod, ByVal userState As Object)
            ' The delegate is created once and kept in the field, so later calls reuse it instead
            ' of allocating a new one each time.
            If (Me.dmethodOperationCompleted Is Nothing) Then
                Me.dmethodOperationCompleted = AddressOf Me.OndmethodOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class later calls the cached callback with the
            ' outcome, posting it through the synchronization context current when the call
            ' started, so a call started on a UI thread completes on that thread.
            Me.InvokeAsync("dmethod", New Object() {dmethod1}, Me.dmethodOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous dmethod request finishes, fails or is cancelled.
        ''' </summary>
        Private Sub OndmethodOperationCompleted(ByVal arg As Object)
            ' dmethodCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' dmethodCompleted event. With no handler attached, the response, any error and the
            ' cancel flag are dropped without notice.
            If (Not (Me.dmethodCompletedEvent) Is Nothing) Then
                ' SendOrPostCallback types its argument as Object; the base class supplies an
                ' InvokeCompletedEventArgs here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged, so handlers
                ' should check Error and Cancelled before reading the response.
                RaiseEvent dmethodCompleted(Me, New dmethodCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancel_signature", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancel_signature(<System.Xml.Serialization.XmlElementAttribute("cancel_signature", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal cancel_signature1 As cancel_signature) As <System.Xml.Serialization.XmlElementAttribute("cancel_signatureResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> cancel_signatureResponse
            ' Same round trip as dmethod: the request goes out as the cancel_signature element in
            ' the service namespace, and the cancel_signatureResponse element comes back as the
            ' only result.
            Dim results() As Object = Me.Invoke("cancel_signature", New Object() {cancel_signature1})
            Return CType(results(0),cancel_signatureResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub cancel_signatureAsync(ByVal cancel_signature1 As cancel_signature)
            ' Two-argument overload with no state; completion reports UserState as Nothing.
            Me.cancel_signatureAsync(cancel_signature1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub cancel_signatureAsync(ByVal cancel_signature1 As cancel_signature, ByVal userState As Object)
            ' Each operation has its own cached callback field, so the completion of a
            ' cancel_signature call reaches only this operation's handler.
            If (Me.cancel_signatureOperationCompleted Is Nothing) Then
                Me.cancel_signatureOperationCompleted = AddressOf Me.Oncancel_signatureOperationCompleted
            End If
            Me.InvokeAsync("cancel_signature", New Object() {cancel_signature1}, Me.cancel_signatureOperationCompleted, userState)
        End Sub
        
        Private Sub Oncancel_signatureOperationCompleted(ByVal arg As Object)
            ' Only cancel_signatureCompleted subscribers hear about this call. When there are
            ' none, the reply and any error are discarded.
            If (Not (Me.cancel_signatureCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent cancel_signatureCompleted(Me, New cancel_signatureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_out_sat_status", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_out_sat_status(<System.Xml.Serialization.XmlElementAttribute("get_out_sat_status", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_out_sat_status1 As get_out_sat_status) As <System.Xml.Serialization.XmlElementAttribute("get_out_sat_statusResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_out_sat_statusResponse
            ' Blocks the calling thread for the whole HTTP round trip. Use get_out_sat_statusAsync
            ' to keep a UI thread free.
            Dim results() As Object = Me.Invoke("get_out_sat_status", New Object() {get_out_sat_status1})
            Return CType(results(0),get_out_sat_statusResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_out_sat_statusAsync(ByVal get_out_sat_status1 As get_out_sat_status)
            ' Forwards to the overload below with Nothing as user state.
            Me.get_out_sat_statusAsync(get_out_sat_status1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_out_sat_statusAsync(ByVal get_out_sat_status1 As get_out_sat_status, ByVal userState As Object)
            If (Me.get_out_sat_statusOperationCompleted Is Nothing) Then
                Me.get_out_sat_statusOperationCompleted = AddressOf Me.Onget_out_sat_statusOperationCompleted
            End If
            ' The request object is captured in a new one-element array. The caller's userState
            ' travels with the call and comes back in the event arguments.
            Me.InvokeAsync("get_out_sat_status", New Object() {get_out_sat_status1}, Me.get_out_sat_statusOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_out_sat_statusOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completed get_out_sat_status call has no visible effect.
            If (Not (Me.get_out_sat_statusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base results so handlers get this operation's own event argument type.
                RaiseEvent get_out_sat_statusCompleted(Me, New get_out_sat_statusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_out_pending", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_out_pending(<System.Xml.Serialization.XmlElementAttribute("get_out_pending", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_out_pending1 As get_out_pending) As <System.Xml.Serialization.XmlElementAttribute("get_out_pendingResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_out_pendingResponse
            ' Renaming this function without changing the "get_out_pending" string passed to
            ' Invoke breaks the lookup of its SOAP attributes.
            Dim results() As Object = Me.Invoke("get_out_pending", New Object() {get_out_pending1})
            Return CType(results(0),get_out_pendingResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_out_pendingAsync(ByVal get_out_pending1 As get_out_pending)
            Me.get_out_pendingAsync(get_out_pending1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_out_pendingAsync(ByVal get_out_pending1 As get_out_pending, ByVal userState As Object)
            ' Created on the first asynchronous get_out_pending call only; purely synchronous use
            ' never fills this field.
            If (Me.get_out_pendingOperationCompleted Is Nothing) Then
                Me.get_out_pendingOperationCompleted = AddressOf Me.Onget_out_pendingOperationCompleted
            End If
            Me.InvokeAsync("get_out_pending", New Object() {get_out_pending1}, Me.get_out_pendingOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_out_pendingOperationCompleted(ByVal arg As Object)
            ' Checks the hidden event field, so the arguments are built only when someone listens.
            If (Not (Me.get_out_pendingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get_out_pendingCompleted(Me, New get_out_pendingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_pending", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_pending(<System.Xml.Serialization.XmlElementAttribute("get_pending", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_pending1 As get_pending) As <System.Xml.Serialization.XmlElementAttribute("get_pendingResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_pendingResponse
            ' Sends get_pending1 as the body element get_pending and returns the
            ' get_pendingResponse found at index 0 of Results.
            Dim results() As Object = Me.Invoke("get_pending", New Object() {get_pending1})
            Return CType(results(0),get_pendingResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_pendingAsync(ByVal get_pending1 As get_pending)
            Me.get_pendingAsync(get_pending1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_pendingAsync(ByVal get_pending1 As get_pending, ByVal userState As Object)
            ' Lazy creation means the first get_pendingAsync call pays for the delegate and later
            ' calls reuse it.
            If (Me.get_pendingOperationCompleted Is Nothing) Then
                Me.get_pendingOperationCompleted = AddressOf Me.Onget_pendingOperationCompleted
            End If
            Me.InvokeAsync("get_pending", New Object() {get_pending1}, Me.get_pendingOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_pendingOperationCompleted(ByVal arg As Object)
            If (Not (Me.get_pendingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Any transport or SOAP error surfaces in the Error property here instead of being
                ' thrown, because the call ran asynchronously.
                RaiseEvent get_pendingCompleted(Me, New get_pendingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_sat_status", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_sat_status(<System.Xml.Serialization.XmlElementAttribute("get_sat_status", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_sat_status1 As get_sat_status) As <System.Xml.Serialization.XmlElementAttribute("get_sat_statusResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_sat_statusResponse
            ' A fault from the service for get_sat_status is thrown here as a SoapException;
            ' callers that need a result must catch it.
            Dim results() As Object = Me.Invoke("get_sat_status", New Object() {get_sat_status1})
            Return CType(results(0),get_sat_statusResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_sat_statusAsync(ByVal get_sat_status1 As get_sat_status)
            Me.get_sat_statusAsync(get_sat_status1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_sat_statusAsync(ByVal get_sat_status1 As get_sat_status, ByVal userState As Object)
            ' Cached per instance: separate CancelSOAP objects each build their own callback.
            If (Me.get_sat_statusOperationCompleted Is Nothing) Then
                Me.get_sat_statusOperationCompleted = AddressOf Me.Onget_sat_statusOperationCompleted
            End If
            Me.InvokeAsync("get_sat_status", New Object() {get_sat_status1}, Me.get_sat_statusOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_sat_statusOperationCompleted(ByVal arg As Object)
            ' The completion for get_sat_status is raised only if get_sat_statusCompleted has
            ' handlers.
            If (Not (Me.get_sat_statusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get_sat_statusCompleted(Me, New get_sat_statusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_related_signature", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_related_signature(<System.Xml.Serialization.XmlElementAttribute("get_related_signature", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_related_signature1 As get_related_signature) As <System.Xml.Serialization.XmlElementAttribute("get_related_signatureResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_related_signatureResponse
            ' The XmlElementAttribute on the parameter and on the return value fixes the element
            ' names get_related_signature and get_related_signatureResponse on the wire.
            Dim results() As Object = Me.Invoke("get_related_signature", New Object() {get_related_signature1})
            Return CType(results(0),get_related_signatureResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_related_signatureAsync(ByVal get_related_signature1 As get_related_signature)
            Me.get_related_signatureAsync(get_related_signature1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_related_signatureAsync(ByVal get_related_signature1 As get_related_signature, ByVal userState As Object)
            ' Reuses the callback across calls, so every get_related_signatureAsync call ends in
            ' the same handler.
            If (Me.get_related_signatureOperationCompleted Is Nothing) Then
                Me.get_related_signatureOperationCompleted = AddressOf Me.Onget_related_signatureOperationCompleted
            End If
            Me.InvokeAsync("get_related_signature", New Object() {get_related_signature1}, Me.get_related_signatureOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_related_signatureOperationCompleted(ByVal arg As Object)
            If (Not (Me.get_related_signatureCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState lets a handler match this completion to the call that started it when
                ' several are in flight.
                RaiseEvent get_related_signatureCompleted(Me, New get_related_signatureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_related", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_related(<System.Xml.Serialization.XmlElementAttribute("get_related", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_related1 As get_related) As <System.Xml.Serialization.XmlElementAttribute("get_relatedResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_relatedResponse
            ' Synchronous get_related call; the response type is fixed by the cast to
            ' get_relatedResponse.
            Dim results() As Object = Me.Invoke("get_related", New Object() {get_related1})
            Return CType(results(0),get_relatedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_relatedAsync(ByVal get_related1 As get_related)
            Me.get_relatedAsync(get_related1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_relatedAsync(ByVal get_related1 As get_related, ByVal userState As Object)
            ' The field is checked for Nothing on each call, but assigned only once.
            If (Me.get_relatedOperationCompleted Is Nothing) Then
                Me.get_relatedOperationCompleted = AddressOf Me.Onget_relatedOperationCompleted
            End If
            Me.InvokeAsync("get_related", New Object() {get_related1}, Me.get_relatedOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_relatedOperationCompleted(ByVal arg As Object)
            ' No handler means the completion passes silently.
            If (Not (Me.get_relatedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get_relatedCompleted(Me, New get_relatedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("query_pending_cancellation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function query_pending_cancellation(<System.Xml.Serialization.XmlElementAttribute("query_pending_cancellation", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal query_pending_cancellation1 As query_pending_cancellation) As <System.Xml.Serialization.XmlElementAttribute("query_pending_cancellationResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> query_pending_cancellationResponse
            ' Sends query_pending_cancellation1 as the body and blocks until its response element
            ' arrives.
            Dim results() As Object = Me.Invoke("query_pending_cancellation", New Object() {query_pending_cancellation1})
            Return CType(results(0),query_pending_cancellationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub query_pending_cancellationAsync(ByVal query_pending_cancellation1 As query_pending_cancellation)
            Me.query_pending_cancellationAsync(query_pending_cancellation1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub query_pending_cancellationAsync(ByVal query_pending_cancellation1 As query_pending_cancellation, ByVal userState As Object)
            ' Lazily cached callback for query_pending_cancellation, as for the other operations.
            If (Me.query_pending_cancellationOperationCompleted Is Nothing) Then
                Me.query_pending_cancellationOperationCompleted = AddressOf Me.Onquery_pending_cancellationOperationCompleted
            End If
            Me.InvokeAsync("query_pending_cancellation", New Object() {query_pending_cancellation1}, Me.query_pending_cancellationOperationCompleted, userState)
        End Sub
        
        Private Sub Onquery_pending_cancellationOperationCompleted(ByVal arg As Object)
            If (Not (Me.query_pending_cancellationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds query_pending_cancellationCompletedEventArgs from the four base values
                ' and raises the event with this proxy as sender.
                RaiseEvent query_pending_cancellationCompleted(Me, New query_pending_cancellationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("accept_reject_signature", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function accept_reject_signature(<System.Xml.Serialization.XmlElementAttribute("accept_reject_signature", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal accept_reject_signature1 As accept_reject_signature) As <System.Xml.Serialization.XmlElementAttribute("accept_reject_signatureResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> accept_reject_signatureResponse
            ' Synchronous accept_reject_signature round trip through Invoke, keyed by the method
            ' name string.
            Dim results() As Object = Me.Invoke("accept_reject_signature", New Object() {accept_reject_signature1})
            Return CType(results(0),accept_reject_signatureResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub accept_reject_signatureAsync(ByVal accept_reject_signature1 As accept_reject_signature)
            Me.accept_reject_signatureAsync(accept_reject_signature1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub accept_reject_signatureAsync(ByVal accept_reject_signature1 As accept_reject_signature, ByVal userState As Object)
            ' Separate from the accept_reject callback, so the two operations' completions never
            ' mix.
            If (Me.accept_reject_signatureOperationCompleted Is Nothing) Then
                Me.accept_reject_signatureOperationCompleted = AddressOf Me.Onaccept_reject_signatureOperationCompleted
            End If
            Me.InvokeAsync("accept_reject_signature", New Object() {accept_reject_signature1}, Me.accept_reject_signatureOperationCompleted, userState)
        End Sub
        
        Private Sub Onaccept_reject_signatureOperationCompleted(ByVal arg As Object)
            If (Not (Me.accept_reject_signatureCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Sender is this proxy, letting one handler serve several CancelSOAP instances.
                RaiseEvent accept_reject_signatureCompleted(Me, New accept_reject_signatureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("sign_cancel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function sign_cancel(<System.Xml.Serialization.XmlElementAttribute("sign_cancel", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal sign_cancel1 As sign_cancel) As <System.Xml.Serialization.XmlElementAttribute("sign_cancelResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> sign_cancelResponse
            ' The sign_cancel1 object is serialized as the body element; a Nothing argument is
            ' serialized by the base XML serializer rather than rejected here.
            Dim results() As Object = Me.Invoke("sign_cancel", New Object() {sign_cancel1})
            Return CType(results(0),sign_cancelResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub sign_cancelAsync(ByVal sign_cancel1 As sign_cancel)
            Me.sign_cancelAsync(sign_cancel1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub sign_cancelAsync(ByVal sign_cancel1 As sign_cancel, ByVal userState As Object)
            ' Cached on first use.
            If (Me.sign_cancelOperationCompleted Is Nothing) Then
                Me.sign_cancelOperationCompleted = AddressOf Me.Onsign_cancelOperationCompleted
            End If
            Me.InvokeAsync("sign_cancel", New Object() {sign_cancel1}, Me.sign_cancelOperationCompleted, userState)
        End Sub
        
        Private Sub Onsign_cancelOperationCompleted(ByVal arg As Object)
            If (Not (Me.sign_cancelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises sign_cancelCompleted with the base results, error, cancel flag and state.
                RaiseEvent sign_cancelCompleted(Me, New sign_cancelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_receipt", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_receipt(<System.Xml.Serialization.XmlElementAttribute("get_receipt", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_receipt1 As get_receipt) As <System.Xml.Serialization.XmlElementAttribute("get_receiptResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_receiptResponse
            ' Returns get_receiptResponse from index 0 of the results; the request is the single
            ' element get_receipt.
            Dim results() As Object = Me.Invoke("get_receipt", New Object() {get_receipt1})
            Return CType(results(0),get_receiptResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_receiptAsync(ByVal get_receipt1 As get_receipt)
            Me.get_receiptAsync(get_receipt1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_receiptAsync(ByVal get_receipt1 As get_receipt, ByVal userState As Object)
            ' Cached once, then every get_receiptAsync call on this instance reuses it.
            If (Me.get_receiptOperationCompleted Is Nothing) Then
                Me.get_receiptOperationCompleted = AddressOf Me.Onget_receiptOperationCompleted
            End If
            Me.InvokeAsync("get_receipt", New Object() {get_receipt1}, Me.get_receiptOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_receiptOperationCompleted(ByVal arg As Object)
            If (Not (Me.get_receiptCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should check Error before reading the receipt response.
                RaiseEvent get_receiptCompleted(Me, New get_receiptCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancel(<System.Xml.Serialization.XmlElementAttribute("cancel", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal cancel1 As cancel) As <System.Xml.Serialization.XmlElementAttribute("cancelResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> cancelResponse
            ' The function is named cancel, like the request type, so inside this class the name
            ' refers to both.
            Dim results() As Object = Me.Invoke("cancel", New Object() {cancel1})
            Return CType(results(0),cancelResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelAsync(ByVal cancel1 As cancel)
            ' Visual Basic names ignore case, so this overloads the CancelAsync(userState) further
            ' below. A call with a cancel instance picks this overload, and a bare Nothing
            ' argument also lands here because cancel is more specific than Object, starting a
            ' request instead of cancelling one.
            Me.CancelAsync(cancel1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelAsync(ByVal cancel1 As cancel, ByVal userState As Object)
            ' This cancel callback is cached like the others, though its starter is named
            ' CancelAsync.
            If (Me.cancelOperationCompleted Is Nothing) Then
                Me.cancelOperationCompleted = AddressOf Me.OncancelOperationCompleted
            End If
            ' The operation name passed to InvokeAsync is "cancel", matching the synchronous
            ' function, not the CancelAsync starter.
            Me.InvokeAsync("cancel", New Object() {cancel1}, Me.cancelOperationCompleted, userState)
        End Sub
        
        Private Sub OncancelOperationCompleted(ByVal arg As Object)
            If (Not (Me.cancelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises cancelCompleted. Cancelled here refers to the asynchronous call being
                ' aborted, not to the outcome of the cancel operation itself.
                RaiseEvent cancelCompleted(Me, New cancelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_out_related", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_out_related(<System.Xml.Serialization.XmlElementAttribute("get_out_related", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal get_out_related1 As get_out_related) As <System.Xml.Serialization.XmlElementAttribute("get_out_relatedResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> get_out_relatedResponse
            ' Synchronous get_out_related round trip; the response element is
            ' get_out_relatedResponse.
            Dim results() As Object = Me.Invoke("get_out_related", New Object() {get_out_related1})
            Return CType(results(0),get_out_relatedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub get_out_relatedAsync(ByVal get_out_related1 As get_out_related)
            Me.get_out_relatedAsync(get_out_related1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub get_out_relatedAsync(ByVal get_out_related1 As get_out_related, ByVal userState As Object)
            ' Cached callback for get_out_related.
            If (Me.get_out_relatedOperationCompleted Is Nothing) Then
                Me.get_out_relatedOperationCompleted = AddressOf Me.Onget_out_relatedOperationCompleted
            End If
            Me.InvokeAsync("get_out_related", New Object() {get_out_related1}, Me.get_out_relatedOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_out_relatedOperationCompleted(ByVal arg As Object)
            If (Not (Me.get_out_relatedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base results in get_out_relatedCompletedEventArgs for subscribers.
                RaiseEvent get_out_relatedCompleted(Me, New get_out_relatedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("out_cancel", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function out_cancel(<System.Xml.Serialization.XmlElementAttribute("out_cancel", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal out_cancel1 As out_cancel) As <System.Xml.Serialization.XmlElementAttribute("out_cancelResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> out_cancelResponse
            ' Sends out_cancel1 as the body element out_cancel and returns its response element.
            Dim results() As Object = Me.Invoke("out_cancel", New Object() {out_cancel1})
            Return CType(results(0),out_cancelResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub out_cancelAsync(ByVal out_cancel1 As out_cancel)
            Me.out_cancelAsync(out_cancel1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub out_cancelAsync(ByVal out_cancel1 As out_cancel, ByVal userState As Object)
            ' Unlike cancel, this starter is named out_cancelAsync and does not clash with the
            ' base CancelAsync.
            If (Me.out_cancelOperationCompleted Is Nothing) Then
                Me.out_cancelOperationCompleted = AddressOf Me.Onout_cancelOperationCompleted
            End If
            Me.InvokeAsync("out_cancel", New Object() {out_cancel1}, Me.out_cancelOperationCompleted, userState)
        End Sub
        
        Private Sub Onout_cancelOperationCompleted(ByVal arg As Object)
            If (Not (Me.out_cancelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Delivers the out_cancel outcome, including any error, to out_cancelCompleted
                ' handlers.
                RaiseEvent out_cancelCompleted(Me, New out_cancelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("out_accept_reject", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function out_accept_reject(<System.Xml.Serialization.XmlElementAttribute("out_accept_reject", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal out_accept_reject1 As out_accept_reject) As <System.Xml.Serialization.XmlElementAttribute("out_accept_rejectResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> out_accept_rejectResponse
            ' Blocking out_accept_reject call; a fault is thrown rather than returned.
            Dim results() As Object = Me.Invoke("out_accept_reject", New Object() {out_accept_reject1})
            Return CType(results(0),out_accept_rejectResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub out_accept_rejectAsync(ByVal out_accept_reject1 As out_accept_reject)
            Me.out_accept_rejectAsync(out_accept_reject1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub out_accept_rejectAsync(ByVal out_accept_reject1 As out_accept_reject, ByVal userState As Object)
            ' Cached on the first out_accept_rejectAsync call.
            If (Me.out_accept_rejectOperationCompleted Is Nothing) Then
                Me.out_accept_rejectOperationCompleted = AddressOf Me.Onout_accept_rejectOperationCompleted
            End If
            Me.InvokeAsync("out_accept_reject", New Object() {out_accept_reject1}, Me.out_accept_rejectOperationCompleted, userState)
        End Sub
        
        Private Sub Onout_accept_rejectOperationCompleted(ByVal arg As Object)
            If (Not (Me.out_accept_rejectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises out_accept_rejectCompleted only when subscribed.
                RaiseEvent out_accept_rejectCompleted(Me, New out_accept_rejectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("accept_reject", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function accept_reject(<System.Xml.Serialization.XmlElementAttribute("accept_reject", [Namespace]:="http://facturacion.zaltafen.com/cancel")> ByVal accept_reject1 As accept_reject) As <System.Xml.Serialization.XmlElementAttribute("accept_rejectResponse", [Namespace]:="http://facturacion.zaltafen.com/cancel")> accept_rejectResponse
            ' Blocking accept_reject call through Invoke; the result is the accept_rejectResponse
            ' element.
            Dim results() As Object = Me.Invoke("accept_reject", New Object() {accept_reject1})
            Return CType(results(0),accept_rejectResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub accept_rejectAsync(ByVal accept_reject1 As accept_reject)
            Me.accept_rejectAsync(accept_reject1, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub accept_rejectAsync(ByVal accept_reject1 As accept_reject, ByVal userState As Object)
            ' Separate from the accept_reject_signature callback.
            If (Me.accept_rejectOperationCompleted Is Nothing) Then
                Me.accept_rejectOperationCompleted = AddressOf Me.Onaccept_rejectOperationCompleted
            End If
            Me.InvokeAsync("accept_reject", New Object() {accept_reject1}, Me.accept_rejectOperationCompleted, userState)
        End Sub
        
        Private Sub Onaccept_rejectOperationCompleted(ByVal arg As Object)
            If (Not (Me.accept_rejectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The last operation follows the same completion path as the others: copy the base
                ' values, then raise the event.
                RaiseEvent accept_rejectCompleted(Me, New accept_rejectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelAsync(ByVal userState As Object)
            ' Passes straight to the base, which cancels the pending asynchronous call started
            ' with this same userState; its Completed event then reports Cancelled. To pass
            ' Nothing, give it typed as Object, or the cancel overload above is chosen.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Used by the constructor and the Url setter to decide whether default credentials should
        ''' follow the endpoint.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            ' Nothing or String.Empty returns False without parsing, so an unset Url never counts
            ' as local.
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw UriFormatException,
            ' which reaches the constructor or the Url setter unhandled.
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
