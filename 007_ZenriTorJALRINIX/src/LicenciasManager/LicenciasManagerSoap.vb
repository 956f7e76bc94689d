' Declares the SOAP contract that a WCF client proxy uses to call the license service. Each of the
' nine operations appears twice, once as a blocking call and once returning a Task, and both forms
' carry the same SOAP action, so they describe one operation on the wire. Callers pass a request
' message object and get back its matching response object. The contract holds no state and
' imposes no call order.
Namespace LicenciasManager
''' <summary>
''' ConfigurationName must match the contract attribute of a client endpoint in configuration, or
''' the proxy cannot find its binding and address. Namespace is the XML namespace used for the
''' message bodies, so changing it breaks calls the service expects in that namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute([Namespace]:="http://licencias.example/", ConfigurationName:="LicenciasManager.LicenciasManagerSoap")>  _
Public Interface LicenciasManagerSoap
    
    ''' <summary>
    ''' ReplyAction "*" means the client does not check the action header of the reply. Any reply is
    ''' accepted as the response to this request.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetServerStatus", ReplyAction:="*")>  _
    Function GetServerStatus(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetServerStatusRequest) As ZenriTor.JALRINIX.LicenciasManager.GetServerStatusResponse
    
    ''' <summary>
    ''' The Task form reuses the blocking form's Action, which lets WCF treat both as one operation.
    ''' Callers may use either without any change on the service side.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetServerStatus", ReplyAction:="*")>  _
    Function GetServerStatusAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetServerStatusRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.GetServerStatusResponse)
    
    ''' <summary>
    ''' Request and response are wrapper message types rather than plain parameters, so the SOAP
    ''' body layout is defined by those classes, not by this signature.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetLicencia", ReplyAction:="*")>  _
    Function GetLicencia(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetLicenciaRequest) As ZenriTor.JALRINIX.LicenciasManager.GetLicenciaResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetLicencia", ReplyAction:="*")>  _
    Function GetLicenciaAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetLicenciaRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.GetLicenciaResponse)
    
    ''' <summary>
    ''' Uses its own Action and message types, separate from GetTokenDemo. A request object built
    ''' for one cannot be sent through the other.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetToken", ReplyAction:="*")>  _
    Function GetToken(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetTokenRequest) As ZenriTor.JALRINIX.LicenciasManager.GetTokenResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetToken", ReplyAction:="*")>  _
    Function GetTokenAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetTokenRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.GetTokenResponse)
    
    ''' <summary>
    ''' Mirrors the GetToken shape but is a distinct wire operation, with its own Action URI.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetTokenDemo", ReplyAction:="*")>  _
    Function GetTokenDemo(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetTokenDemoRequest) As ZenriTor.JALRINIX.LicenciasManager.GetTokenDemoResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetTokenDemo", ReplyAction:="*")>  _
    Function GetTokenDemoAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetTokenDemoRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.GetTokenDemoResponse)
    
    ''' <summary>
    ''' Pairs with LeerMensaje below. Each has its own request and response types, and they are not
    ''' linked in this contract.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetMensajes", ReplyAction:="*")>  _
    Function GetMensajes(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetMensajesRequest) As ZenriTor.JALRINIX.LicenciasManager.GetMensajesResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetMensajes", ReplyAction:="*")>  _
    Function GetMensajesAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetMensajesRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.GetMensajesResponse)
    
    ''' <summary>
    ''' Like every operation here, the Action is the namespace URI followed by the operation name.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/LeerMensaje", ReplyAction:="*")>  _
    Function LeerMensaje(ByVal request As ZenriTor.JALRINIX.LicenciasManager.LeerMensajeRequest) As ZenriTor.JALRINIX.LicenciasManager.LeerMensajeResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/LeerMensaje", ReplyAction:="*")>  _
    Function LeerMensajeAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.LeerMensajeRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.LeerMensajeResponse)
    
    ''' <summary>
    ''' The synchronous call blocks the calling thread until the reply arrives or the channel fails.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetDNSRuta", ReplyAction:="*")>  _
    Function GetDNSRuta(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetDNSRutaRequest) As ZenriTor.JALRINIX.LicenciasManager.GetDNSRutaResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetDNSRuta", ReplyAction:="*")>  _
    Function GetDNSRutaAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetDNSRutaRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.GetDNSRutaResponse)
    
    ''' <summary>
    ''' Follows the same pattern: one Action shared by the blocking form and the Task form.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetWhatsApp", ReplyAction:="*")>  _
    Function GetWhatsApp(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetWhatsAppRequest) As ZenriTor.JALRINIX.LicenciasManager.GetWhatsAppResponse
    
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetWhatsApp", ReplyAction:="*")>  _
    Function GetWhatsAppAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetWhatsAppRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.GetWhatsAppResponse)
    
    ''' <summary>
    ''' The Action string must match the service exactly. If only one form of the pair were changed,
    ''' the two would no longer describe the same operation.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetNuovoPay", ReplyAction:="*")>  _
    Function GetNuovoPay(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetNuovoPayRequest) As ZenriTor.JALRINIX.LicenciasManager.GetNuovoPayResponse
    
    ''' <summary>
    ''' The returned Task completes with the response, or faults if the channel call fails.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetNuovoPay", ReplyAction:="*")>  _
    Function GetNuovoPayAsync(ByVal request As ZenriTor.JALRINIX.LicenciasManager.GetNuovoPayRequest) As System.Threading.Tasks.Task(Of ZenriTor.JALRINIX.LicenciasManager.GetNuovoPayResponse)
End Interface
End Namespace
