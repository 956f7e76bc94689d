' Client for a SOAP stamping service: StampSOAP sends each request object as a bare
' document-literal body and casts the reply to its matching response type. Every operation comes
' in two forms. The blocking form calls Invoke and waits for the typed reply. The asynchronous
' form calls InvokeAsync with a cached callback that turns the raw completion into a typed event.
' The endpoint URL comes from application settings, and the client tracks whether
' UseDefaultCredentials was chosen by the caller, so that moving off a localhost endpoint can
' switch default credentials off; the remaining classes are the request and response bodies that
' XmlSerializer writes and reads.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace timbrado
    
    ''' <summary>
    ''' Derives from SoapHttpClientProtocol, so each instance carries its own Url, credentials and
    ''' pending asynchronous calls.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class StampSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached completion delegate per operation, created on the first asynchronous call and
        ''' reused afterwards.
        ''' </summary>
        Private stampOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sign_stampOperationCompleted As System.Threading.SendOrPostCallback
        
        Private stampedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private quick_stampOperationCompleted As System.Threading.SendOrPostCallback
        
        Private query_pendingOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has set UseDefaultCredentials, or when the starting URL is not
        ''' local. While False, the Url setter may switch default credentials off on its own.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.DLLZaltafen_timbrado_StampSOAP
            ' IsLocalFileSystemWebService builds a Uri from the settings value, so a relative or
            ' malformed entry makes construction throw UriFormatException.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' For a localhost endpoint on port 1024 or higher, default credentials are turned
                ' on through the shadowed property, which marks them as explicit. The flag is then
                ' reset to False so that a later move to a remote Url can still switch them off;
                ' reversing these two lines would leave the credentials on after such a move.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Any other starting endpoint counts as explicitly configured, so later Url
                ' changes never touch UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also adjust default credentials.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three conditions hold: the current
                ' URL is local, the caller never set UseDefaultCredentials, and the new URL is not
                ' local. For example, a client built on a localhost URL at port 8080 and then
                ' pointed at a remote host loses default credentials; pointed at another localhost
                ' port of 1024 or higher, it keeps them. Because of AndAlso, the new value is
                ' parsed only when the first two conditions are met.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller made the choice.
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
        
        ''' <summary>
        ''' Raised from the matching completion callback when an asynchronous stamp call ends; the
        ''' four events below follow the same pattern for their operations.
        ''' </summary>
        Public Event stampCompleted As stampCompletedEventHandler
        
        Public Event sign_stampCompleted As sign_stampCompletedEventHandler
        
        Public Event stampedCompleted As stampedCompletedEventHandler
        
        Public Event quick_stampCompleted As quick_stampCompletedEventHandler
        
        Public Event query_pendingCompleted As query_pendingCompletedEventHandler
        
        ''' <summary>
        ''' Bare parameter style means the stamp object itself becomes the SOAP body element named
        ''' stamp, and the reply body is read as a stampResponse element; "stamp" is also the
        ''' SOAPAction value. Invoke blocks until the reply arrives and throws a SoapException on a
        ''' fault or a WebException on a transport error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("stamp", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function stamp(<System.Xml.Serialization.XmlElementAttribute("stamp", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal stamp1 As stamp) As <System.Xml.Serialization.XmlElementAttribute("stampResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> stampResponse
            Dim results() As Object = Me.Invoke("stamp", New Object() {stamp1})
            ' Invoke returns one element per return value; the single response object sits at
            ' index 0.
            Return CType(results(0),stampResponse)
        End Function
        
        Public Overloads Sub stampAsync(ByVal stamp1 As stamp)
            Me.stampAsync(stamp1, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The reply, error or cancellation later reaches
        ''' OnstampOperationCompleted through the cached delegate, posted to the
        ''' SynchronizationContext that was current when the call started, so a UI-thread caller
        ''' gets the event on that thread. userState comes back unchanged in the event arguments and
        ''' is the key CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub stampAsync(ByVal stamp1 As stamp, ByVal userState As Object)
            If (Me.stampOperationCompleted Is Nothing) Then
                Me.stampOperationCompleted = AddressOf Me.OnstampOperationCompleted
            End If
            Me.InvokeAsync("stamp", New Object() {stamp1}, Me.stampOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The hidden stampCompletedEvent field is Nothing when no handler is attached; in that
        ''' case the outcome, including any error, is dropped without being reported.
        ''' </summary>
        Private Sub OnstampOperationCompleted(ByVal arg As Object)
            If (Not (Me.stampCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent stampCompleted(Me, New stampCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' sign_stamp follows the same blocking, asynchronous and callback shape as stamp, with its
        ''' own element names, action and cached delegate.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("sign_stamp", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function sign_stamp(<System.Xml.Serialization.XmlElementAttribute("sign_stamp", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal sign_stamp1 As sign_stamp) As <System.Xml.Serialization.XmlElementAttribute("sign_stampResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> sign_stampResponse
            Dim results() As Object = Me.Invoke("sign_stamp", New Object() {sign_stamp1})
            Return CType(results(0),sign_stampResponse)
        End Function
        
        Public Overloads Sub sign_stampAsync(ByVal sign_stamp1 As sign_stamp)
            Me.sign_stampAsync(sign_stamp1, Nothing)
        End Sub
        
        Public Overloads Sub sign_stampAsync(ByVal sign_stamp1 As sign_stamp, ByVal userState As Object)
            If (Me.sign_stampOperationCompleted Is Nothing) Then
                Me.sign_stampOperationCompleted = AddressOf Me.Onsign_stampOperationCompleted
            End If
            Me.InvokeAsync("sign_stamp", New Object() {sign_stamp1}, Me.sign_stampOperationCompleted, userState)
        End Sub
        
        Private Sub Onsign_stampOperationCompleted(ByVal arg As Object)
            If (Not (Me.sign_stampCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sign_stampCompleted(Me, New sign_stampCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' stamped follows the same shape as stamp, with its own element names, action and cached
        ''' delegate.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("stamped", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function stamped(<System.Xml.Serialization.XmlElementAttribute("stamped", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal stamped1 As stamped) As <System.Xml.Serialization.XmlElementAttribute("stampedResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> stampedResponse
            Dim results() As Object = Me.Invoke("stamped", New Object() {stamped1})
            Return CType(results(0),stampedResponse)
        End Function
        
        Public Overloads Sub stampedAsync(ByVal stamped1 As stamped)
            Me.stampedAsync(stamped1, Nothing)
        End Sub
        
        Public Overloads Sub stampedAsync(ByVal stamped1 As stamped, ByVal userState As Object)
            If (Me.stampedOperationCompleted Is Nothing) Then
                Me.stampedOperationCompleted = AddressOf Me.OnstampedOperationCompleted
            End If
            Me.InvokeAsync("stamped", New Object() {stamped1}, Me.stampedOperationCompleted, userState)
        End Sub
        
        Private Sub OnstampedOperationCompleted(ByVal arg As Object)
            If (Not (Me.stampedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent stampedCompleted(Me, New stampedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' quick_stamp follows the same shape; its reply carries an AcuseRecepcionCFDI inside
        ''' quick_stampResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("quick_stamp", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function quick_stamp(<System.Xml.Serialization.XmlElementAttribute("quick_stamp", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal quick_stamp1 As quick_stamp) As <System.Xml.Serialization.XmlElementAttribute("quick_stampResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> quick_stampResponse
            Dim results() As Object = Me.Invoke("quick_stamp", New Object() {quick_stamp1})
            Return CType(results(0),quick_stampResponse)
        End Function
        
        Public Overloads Sub quick_stampAsync(ByVal quick_stamp1 As quick_stamp)
            Me.quick_stampAsync(quick_stamp1, Nothing)
        End Sub
        
        Public Overloads Sub quick_stampAsync(ByVal quick_stamp1 As quick_stamp, ByVal userState As Object)
            If (Me.quick_stampOperationCompleted Is Nothing) Then
                Me.quick_stampOperationCompleted = AddressOf Me.Onquick_stampOperationCompleted
            End If
            Me.InvokeAsync("quick_stamp", New Object() {quick_stamp1}, Me.quick_stampOperationCompleted, userState)
        End Sub
        
        Private Sub Onquick_stampOperationCompleted(ByVal arg As Object)
            If (Not (Me.quick_stampCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent quick_stampCompleted(Me, New quick_stampCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' query_pending follows the same shape and returns a query_pendingResponse that wraps a
        ''' QueryPendingResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("query_pending", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function query_pending(<System.Xml.Serialization.XmlElementAttribute("query_pending", [Namespace]:="http://facturacion.zaltafen.com/stamp")> ByVal query_pending1 As query_pending) As <System.Xml.Serialization.XmlElementAttribute("query_pendingResponse", [Namespace]:="http://facturacion.zaltafen.com/stamp")> query_pendingResponse
            Dim results() As Object = Me.Invoke("query_pending", New Object() {query_pending1})
            Return CType(results(0),query_pendingResponse)
        End Function
        
        Public Overloads Sub query_pendingAsync(ByVal query_pending1 As query_pending)
            Me.query_pendingAsync(query_pending1, Nothing)
        End Sub
        
        Public Overloads Sub query_pendingAsync(ByVal query_pending1 As query_pending, ByVal userState As Object)
            If (Me.query_pendingOperationCompleted Is Nothing) Then
                Me.query_pendingOperationCompleted = AddressOf Me.Onquery_pendingOperationCompleted
            End If
            Me.InvokeAsync("query_pending", New Object() {query_pending1}, Me.query_pendingOperationCompleted, userState)
        End Sub
        
        Private Sub Onquery_pendingOperationCompleted(ByVal arg As Object)
            If (Not (Me.query_pendingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent query_pendingCompleted(Me, New query_pendingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base CancelAsync and forwards to it unchanged, cancelling the pending call
        ''' registered under the same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL throws UriFormatException here instead of returning
            ' False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for stamp; xml travels as raw bytes that the serializer encodes to base64,
    ''' alongside the account name and password.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class stamp
        
        ''' <summary>
        ''' Pass the document's bytes, for example from an encoding's GetBytes; a base64 string
        ''' turned into bytes would be encoded a second time.
        ''' </summary>
        Private xmlField() As Byte
        
        Private usernameField As String
        
        Private passwordField As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", IsNullable:=true)>  _
        Public Property xml() As Byte()
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Status record returned by query_pending. Every field is a string, including attempts,
    ''' next_attempt and date, so callers parse counts and times themselves. Its XML type is in a
    ''' different namespace from query_pendingResponse, which holds it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class QueryPendingResult
        
        Private statusField As String
        
        Private xmlField As String
        
        Private uuidField As String
        
        Private uuid_statusField As String
        
        Private next_attemptField As String
        
        Private attemptsField As String
        
        Private errorField As String
        
        Private dateField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                Me.xmlField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid_status() As String
            Get
                Return Me.uuid_statusField
            End Get
            Set
                Me.uuid_statusField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property next_attempt() As String
            Get
                Return Me.next_attemptField
            End Get
            Set
                Me.next_attemptField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property attempts() As String
            Get
                Return Me.attemptsField
            End Get
            Set
                Me.attemptsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets escape the VB keyword Error; the XML element name stays error.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [error]() As String
            Get
                Return Me.errorField
            End Get
            Set
                Me.errorField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets escape the VB keyword Date; the XML element name stays date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property [date]() As String
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class query_pendingResponse
        
        ''' <summary>
        ''' Nothing when the reply omits the element or marks it nil.
        ''' </summary>
        Private query_pendingResultField As QueryPendingResult
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property query_pendingResult() As QueryPendingResult
            Get
                Return Me.query_pendingResultField
            End Get
            Set
                Me.query_pendingResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request body for query_pending: credentials plus a uuid string, each sent as a nil element
    ''' when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class query_pending
        
        Private usernameField As String
        
        Private passwordField As String
        
        Private uuidField As String
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                Me.usernameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                Me.uuidField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply wrapper for quick_stamp; quick_stampResult is Nothing when the element is missing or
    ''' nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34283"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/stamp")>  _
    Public Class quick_stampResponse
        
        Private quick_stampResultField As AcuseRecepcionCFDI
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property quick_stampResult() As AcuseRecepcionCFDI
            Get
                Return Me.quick_stampResultField
            End Get
            Set
                Me.quick_stampResultField = value
            End Set
        End Property
    End Class
End Namespace
