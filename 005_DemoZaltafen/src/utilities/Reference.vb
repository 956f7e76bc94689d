' Calls a remote SOAP service over HTTP through eight operations, and defines a request type, a
' response wrapper and a token result type that XmlSerializer writes and reads for it.
' UtilitiesSOAP builds on SoapHttpClientProtocol. Each operation has a blocking method that sends
' one request object and returns one response object. It also has two asynchronous overloads whose
' completion goes through a cached callback into an event for that operation. The endpoint is read
' from application settings at construction. A shared flag links Url and UseDefaultCredentials, so
' default credentials switched on for a local endpoint are switched off when the URL later moves
' to a non-local host.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace utilities
    
    ''' <summary>
    ''' Binds the proxy to the service binding named Application in the service's utilities XML
    ''' namespace; DebuggerStepThrough makes the debugger step over its members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Application", [Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class UtilitiesSOAP
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One cached completion callback per operation; each stays Nothing until the first call to
        ''' its Async overload creates it, and is then reused for every later call.
        ''' </summary>
        Private report_totalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private report_uuidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private reset_tokenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private get_xmlOperationCompleted As System.Threading.SendOrPostCallback
        
        Private datetimeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private add_tokenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private report_creditOperationCompleted As System.Threading.SendOrPostCallback
        
        Private update_tokenOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once UseDefaultCredentials has been assigned through this class, or when the
        ''' endpoint was not local at construction; only while it is False may the Url setter switch
        ''' default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Assigning through Me.Url runs the shadowing setter below, whose check reads the previous
        ''' base URL; with no earlier URL, IsLocalFileSystemWebService gives False and that setter
        ''' changes no credentials.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.DLLZaltafen_utilities_UtilitiesSOAP
            ' For a local endpoint, default credentials are turned on but recorded as not
            ' explicit, so a later move to a non-local URL turns them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the assignment above: the shadowing UseDefaultCredentials setter has
                ' just set the flag to True, and this line clears it again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the current credential setting counts as chosen, so
                ' later Url changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can also adjust credentials; code
        ''' that holds the object as SoapHttpClientProtocol calls the base property and bypasses
        ''' this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are dropped only when all three hold: the current endpoint is local,
                ' nobody set UseDefaultCredentials explicitly, and the new endpoint is not local.
                ' Example: built for localhost on port 8080 and then pointed at a remote host,
                ' default credentials go from True to False; if the caller had assigned
                ' UseDefaultCredentials first, they stay True.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads the old base URL, so it has to run before this assignment.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment made through this class marks the
        ''' credential choice as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' From here on the Url setter no longer touches default credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised from its matching On...OperationCompleted handler after an async
        ''' call ends, whether it succeeded, failed or was cancelled; the args carry the error, the
        ''' cancel flag and the caller's userState.
        ''' </summary>
        Public Event report_totalCompleted As report_totalCompletedEventHandler
        
        Public Event report_uuidCompleted As report_uuidCompletedEventHandler
        
        Public Event reset_tokenCompleted As reset_tokenCompletedEventHandler
        
        Public Event get_xmlCompleted As get_xmlCompletedEventHandler
        
        Public Event datetimeCompleted As datetimeCompletedEventHandler
        
        Public Event add_tokenCompleted As add_tokenCompletedEventHandler
        
        Public Event report_creditCompleted As report_creditCompletedEventHandler
        
        Public Event update_tokenCompleted As update_tokenCompletedEventHandler
        
        ''' <summary>
        ''' With literal use and Bare style, the request object itself becomes the report_total body
        ''' element, the reply is read from report_totalResponse, and report_total is also the SOAP
        ''' action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("report_total", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function report_total(<System.Xml.Serialization.XmlElementAttribute("report_total", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal report_total1 As report_total) As <System.Xml.Serialization.XmlElementAttribute("report_totalResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> report_totalResponse
            ' Invoke sends the request and blocks until the reply is deserialized; a SOAP fault or
            ' transport failure surfaces as an exception from this call.
            Dim results() As Object = Me.Invoke("report_total", New Object() {report_total1})
            ' The single return value sits at index 0 of the results array and is cast to the
            ' response type.
            Return CType(results(0),report_totalResponse)
        End Function
        
        ''' <summary>
        ''' Overload without userState; its completion cannot be told apart from other pending calls
        ''' by state, and CancelAsync cannot target it by state.
        ''' </summary>
        Public Overloads Sub report_totalAsync(ByVal report_total1 As report_total)
            Me.report_totalAsync(report_total1, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the completed event and is what CancelAsync matches
        ''' on.
        ''' </summary>
        Public Overloads Sub report_totalAsync(ByVal report_total1 As report_total, ByVal userState As Object)
            ' Creates the callback delegate once and keeps it in the field, so repeated calls
            ' reuse it.
            If (Me.report_totalOperationCompleted Is Nothing) Then
                Me.report_totalOperationCompleted = AddressOf Me.Onreport_totalOperationCompleted
            End If
            ' Returns at once; the reply is handled in the background and the callback is posted
            ' back on the synchronization context captured when the call started, if there is one.
            Me.InvokeAsync("report_total", New Object() {report_total1}, Me.report_totalOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs that InvokeAsync posts and repackages it into this
        ''' operation's own event args.
        ''' </summary>
        Private Sub Onreport_totalOperationCompleted(ByVal arg As Object)
            ' report_totalCompletedEvent is the event's implicit backing delegate; it is Nothing
            ' when no handler is attached, and then the finished call's result is simply dropped.
            If (Not (Me.report_totalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent report_totalCompleted(Me, New report_totalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as report_total for the report_uuid operation; the request goes out as the
        ''' bare report_uuid element and the reply is read from report_uuidResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("report_uuid", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function report_uuid(<System.Xml.Serialization.XmlElementAttribute("report_uuid", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal report_uuid1 As report_uuid) As <System.Xml.Serialization.XmlElementAttribute("report_uuidResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> report_uuidResponse
            Dim results() As Object = Me.Invoke("report_uuid", New Object() {report_uuid1})
            Return CType(results(0),report_uuidResponse)
        End Function
        
        Public Overloads Sub report_uuidAsync(ByVal report_uuid1 As report_uuid)
            Me.report_uuidAsync(report_uuid1, Nothing)
        End Sub
        
        Public Overloads Sub report_uuidAsync(ByVal report_uuid1 As report_uuid, ByVal userState As Object)
            If (Me.report_uuidOperationCompleted Is Nothing) Then
                Me.report_uuidOperationCompleted = AddressOf Me.Onreport_uuidOperationCompleted
            End If
            Me.InvokeAsync("report_uuid", New Object() {report_uuid1}, Me.report_uuidOperationCompleted, userState)
        End Sub
        
        Private Sub Onreport_uuidOperationCompleted(ByVal arg As Object)
            If (Not (Me.report_uuidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent report_uuidCompleted(Me, New report_uuidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for reset_token; request element reset_token, reply element
        ''' reset_tokenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("reset_token", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function reset_token(<System.Xml.Serialization.XmlElementAttribute("reset_token", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal reset_token1 As reset_token) As <System.Xml.Serialization.XmlElementAttribute("reset_tokenResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> reset_tokenResponse
            Dim results() As Object = Me.Invoke("reset_token", New Object() {reset_token1})
            Return CType(results(0),reset_tokenResponse)
        End Function
        
        Public Overloads Sub reset_tokenAsync(ByVal reset_token1 As reset_token)
            Me.reset_tokenAsync(reset_token1, Nothing)
        End Sub
        
        Public Overloads Sub reset_tokenAsync(ByVal reset_token1 As reset_token, ByVal userState As Object)
            If (Me.reset_tokenOperationCompleted Is Nothing) Then
                Me.reset_tokenOperationCompleted = AddressOf Me.Onreset_tokenOperationCompleted
            End If
            Me.InvokeAsync("reset_token", New Object() {reset_token1}, Me.reset_tokenOperationCompleted, userState)
        End Sub
        
        Private Sub Onreset_tokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.reset_tokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent reset_tokenCompleted(Me, New reset_tokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for get_xml; request element get_xml, reply element get_xmlResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("get_xml", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function get_xml(<System.Xml.Serialization.XmlElementAttribute("get_xml", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal get_xml1 As get_xml) As <System.Xml.Serialization.XmlElementAttribute("get_xmlResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> get_xmlResponse
            Dim results() As Object = Me.Invoke("get_xml", New Object() {get_xml1})
            Return CType(results(0),get_xmlResponse)
        End Function
        
        Public Overloads Sub get_xmlAsync(ByVal get_xml1 As get_xml)
            Me.get_xmlAsync(get_xml1, Nothing)
        End Sub
        
        Public Overloads Sub get_xmlAsync(ByVal get_xml1 As get_xml, ByVal userState As Object)
            If (Me.get_xmlOperationCompleted Is Nothing) Then
                Me.get_xmlOperationCompleted = AddressOf Me.Onget_xmlOperationCompleted
            End If
            Me.InvokeAsync("get_xml", New Object() {get_xml1}, Me.get_xmlOperationCompleted, userState)
        End Sub
        
        Private Sub Onget_xmlOperationCompleted(ByVal arg As Object)
            If (Not (Me.get_xmlCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent get_xmlCompleted(Me, New get_xmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Inside this namespace the name datetime resolves to the request class of that name
        ''' rather than the imported System.DateTime, because Visual Basic names ignore letter case
        ''' and namespace members take precedence over imports.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("datetime", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function datetime(<System.Xml.Serialization.XmlElementAttribute("datetime", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal datetime1 As datetime) As <System.Xml.Serialization.XmlElementAttribute("datetimeResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> datetimeResponse
            Dim results() As Object = Me.Invoke("datetime", New Object() {datetime1})
            Return CType(results(0),datetimeResponse)
        End Function
        
        Public Overloads Sub datetimeAsync(ByVal datetime1 As datetime)
            Me.datetimeAsync(datetime1, Nothing)
        End Sub
        
        Public Overloads Sub datetimeAsync(ByVal datetime1 As datetime, ByVal userState As Object)
            If (Me.datetimeOperationCompleted Is Nothing) Then
                Me.datetimeOperationCompleted = AddressOf Me.OndatetimeOperationCompleted
            End If
            Me.InvokeAsync("datetime", New Object() {datetime1}, Me.datetimeOperationCompleted, userState)
        End Sub
        
        Private Sub OndatetimeOperationCompleted(ByVal arg As Object)
            If (Not (Me.datetimeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent datetimeCompleted(Me, New datetimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for add_token; request element add_token, reply element add_tokenResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("add_token", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function add_token(<System.Xml.Serialization.XmlElementAttribute("add_token", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal add_token1 As add_token) As <System.Xml.Serialization.XmlElementAttribute("add_tokenResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> add_tokenResponse
            Dim results() As Object = Me.Invoke("add_token", New Object() {add_token1})
            Return CType(results(0),add_tokenResponse)
        End Function
        
        Public Overloads Sub add_tokenAsync(ByVal add_token1 As add_token)
            Me.add_tokenAsync(add_token1, Nothing)
        End Sub
        
        Public Overloads Sub add_tokenAsync(ByVal add_token1 As add_token, ByVal userState As Object)
            If (Me.add_tokenOperationCompleted Is Nothing) Then
                Me.add_tokenOperationCompleted = AddressOf Me.Onadd_tokenOperationCompleted
            End If
            Me.InvokeAsync("add_token", New Object() {add_token1}, Me.add_tokenOperationCompleted, userState)
        End Sub
        
        Private Sub Onadd_tokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.add_tokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent add_tokenCompleted(Me, New add_tokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for report_credit; request element report_credit, reply element
        ''' report_creditResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("report_credit", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function report_credit(<System.Xml.Serialization.XmlElementAttribute("report_credit", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal report_credit1 As report_credit) As <System.Xml.Serialization.XmlElementAttribute("report_creditResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> report_creditResponse
            Dim results() As Object = Me.Invoke("report_credit", New Object() {report_credit1})
            Return CType(results(0),report_creditResponse)
        End Function
        
        Public Overloads Sub report_creditAsync(ByVal report_credit1 As report_credit)
            Me.report_creditAsync(report_credit1, Nothing)
        End Sub
        
        Public Overloads Sub report_creditAsync(ByVal report_credit1 As report_credit, ByVal userState As Object)
            If (Me.report_creditOperationCompleted Is Nothing) Then
                Me.report_creditOperationCompleted = AddressOf Me.Onreport_creditOperationCompleted
            End If
            Me.InvokeAsync("report_credit", New Object() {report_credit1}, Me.report_creditOperationCompleted, userState)
        End Sub
        
        Private Sub Onreport_creditOperationCompleted(ByVal arg As Object)
            If (Not (Me.report_creditCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent report_creditCompleted(Me, New report_creditCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for update_token; the reply element update_tokenResponse is deserialized
        ''' into the wrapper class below, which holds a ResponseToken.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("update_token", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function update_token(<System.Xml.Serialization.XmlElementAttribute("update_token", [Namespace]:="http://facturacion.zaltafen.com/utilities")> ByVal update_token1 As update_token) As <System.Xml.Serialization.XmlElementAttribute("update_tokenResponse", [Namespace]:="http://facturacion.zaltafen.com/utilities")> update_tokenResponse
            Dim results() As Object = Me.Invoke("update_token", New Object() {update_token1})
            Return CType(results(0),update_tokenResponse)
        End Function
        
        Public Overloads Sub update_tokenAsync(ByVal update_token1 As update_token)
            Me.update_tokenAsync(update_token1, Nothing)
        End Sub
        
        Public Overloads Sub update_tokenAsync(ByVal update_token1 As update_token, ByVal userState As Object)
            If (Me.update_tokenOperationCompleted Is Nothing) Then
                Me.update_tokenOperationCompleted = AddressOf Me.Onupdate_tokenOperationCompleted
            End If
            Me.InvokeAsync("update_token", New Object() {update_token1}, Me.update_tokenOperationCompleted, userState)
        End Sub
        
        Private Sub Onupdate_tokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.update_tokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent update_tokenCompleted(Me, New update_tokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base; userState has to be the same object that was passed to the Async
        ''' overload you want cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats an endpoint as local when its host is the text localhost, in any letter case, and
        ''' its port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null URL counts as not local, so the constructor and the Url setter can call this
            ' before any URL has been set.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw UriFormatException,
            ' which then escapes from the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for report_total; XmlSerializer writes each public property as a child element
    ''' in the utilities namespace, and Serializable also allows binary serialization of the object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class report_total
        
        ''' <summary>
        ''' String properties without IsNullable are left out of the XML entirely when they are
        ''' Nothing.
        ''' </summary>
        Private usernameField As String
        
        Private passwordField As String
        
        Private taxpayer_idField As String
        
        ''' <summary>
        ''' Date is a value type, so date_from and date_to are always written; if never set they
        ''' carry Date.MinValue.
        ''' </summary>
        Private date_fromField As Date
        
        Private date_toField As Date
        
        Private invoice_typeField As String
        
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
        
        Public Property date_from() As Date
            Get
                Return Me.date_fromField
            End Get
            Set
                Me.date_fromField = value
            End Set
        End Property
        
        Public Property date_to() As Date
            Get
                Return Me.date_toField
            End Get
            Set
                Me.date_toField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable makes a Nothing value go out as an empty element marked xsi:nil instead of
        ''' being omitted.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property invoice_type() As String
            Get
                Return Me.invoice_typeField
            End Get
            Set
                Me.invoice_typeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply wrapper for update_token; its only element carries the token result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://facturacion.zaltafen.com/utilities")>  _
    Public Class update_tokenResponse
        
        Private update_tokenResultField As ResponseToken
        
        ''' <summary>
        ''' A nil or missing element deserializes to Nothing, so callers of update_token need to
        ''' check the result before reading from it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property update_tokenResult() As ResponseToken
            Get
                Return Me.update_tokenResultField
            End Get
            Set
                Me.update_tokenResultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Token result lives in its own XML namespace, so its child elements are written and matched
    ''' in that namespace rather than the utilities one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="apps.services.soap.core.views")>  _
    Public Class ResponseToken
        
        Private usernameField As String
        
        ''' <summary>
        ''' status and success are Nullable(Of Boolean), each paired with a ...Specified flag that
        ''' XmlSerializer reads to decide whether to write the element and sets to True when the
        ''' element appears in a reply.
        ''' </summary>
        Private statusField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Defaults to False, so a ResponseToken built in code omits status when serialized unless
        ''' this flag is set.
        ''' </summary>
        Private statusFieldSpecified As Boolean
        
        Private nameField As String
        
        Private successField As System.Nullable(Of Boolean)
        
        Private successFieldSpecified As Boolean
        
        Private tokenField As String
        
        Private messageField As String
        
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
        Public Property status() As System.Nullable(Of Boolean)
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; XmlSerializer links it to status by the
        ''' name pattern property plus Specified. Example: a reply with a nil status element gives
        ''' statusSpecified True and status Nothing, while a reply without status leaves
        ''' statusSpecified False.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property statusSpecified() As Boolean
            Get
                Return Me.statusFieldSpecified
            End Get
            Set
                Me.statusFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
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
        ''' Works like statusSpecified, but for the success element.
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
        ''' Nothing when the reply omits token or marks it nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property token() As String
            Get
                Return Me.tokenField
            End Get
            Set
                Me.tokenField = value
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
    
End Namespace
