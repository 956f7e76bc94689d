Namespace LicenciasManager
    
    ''' <summary>
    ''' Service contract for the license web service. ConfigurationName links it to the client
    ''' endpoint entry of that name in the application configuration, and Namespace sets the XML
    ''' namespace of the SOAP messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://licencias.example/", ConfigurationName:="LicenciasManager.LicenciasManagerSoap")>  _
    Public Interface LicenciasManagerSoap
        
        ''' <summary>
        ''' Each operation appears twice: a blocking form and a Task-returning form that share one
        ''' Action, so both map to a single SOAP operation and a caller may pick either. ReplyAction
        ''' "*" accepts a reply with any action header.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetServerStatus", ReplyAction:="*")>  _
        Function GetServerStatus(ByVal request As ZenriTor.AF02.LicenciasManager.GetServerStatusRequest) As ZenriTor.AF02.LicenciasManager.GetServerStatusResponse
        
        ''' <summary>
        ''' This is the Task form of GetServerStatus. The task completes with the same response
        ''' wrapper type that the blocking call returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetServerStatus", ReplyAction:="*")>  _
        Function GetServerStatusAsync(ByVal request As ZenriTor.AF02.LicenciasManager.GetServerStatusRequest) As System.Threading.Tasks.Task(Of ZenriTor.AF02.LicenciasManager.GetServerStatusResponse)
        
        ''' <summary>
        ''' License lookup. The Licencia module calls it through the generated client and writes any
        ''' non-blank license text from the reply to the local .lic file.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetLicencia", ReplyAction:="*")>  _
        Function GetLicencia(ByVal request As ZenriTor.AF02.LicenciasManager.GetLicenciaRequest) As ZenriTor.AF02.LicenciasManager.GetLicenciaResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetLicencia", ReplyAction:="*")>  _
        Function GetLicenciaAsync(ByVal request As ZenriTor.AF02.LicenciasManager.GetLicenciaRequest) As System.Threading.Tasks.Task(Of ZenriTor.AF02.LicenciasManager.GetLicenciaResponse)
        
        ''' <summary>
        ''' The token operations follow the same paired pattern. Each takes and returns its own
        ''' request and response wrapper type from the ZenriTor.AF02.LicenciasManager namespace.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetToken", ReplyAction:="*")>  _
        Function GetToken(ByVal request As ZenriTor.AF02.LicenciasManager.GetTokenRequest) As ZenriTor.AF02.LicenciasManager.GetTokenResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetToken", ReplyAction:="*")>  _
        Function GetTokenAsync(ByVal request As ZenriTor.AF02.LicenciasManager.GetTokenRequest) As System.Threading.Tasks.Task(Of ZenriTor.AF02.LicenciasManager.GetTokenResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetTokenDemo", ReplyAction:="*")>  _
        Function GetTokenDemo(ByVal request As ZenriTor.AF02.LicenciasManager.GetTokenDemoRequest) As ZenriTor.AF02.LicenciasManager.GetTokenDemoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://licencias.example/GetTokenDemo", ReplyAction:="*")>  _
        Function GetTokenDemoAsync(ByVal request As ZenriTor.AF02.LicenciasManager.GetTokenDemoRequest) As System.Threading.Tasks.Task(Of ZenriTor.AF02.LicenciasManager.GetTokenDemoResponse)
    End Interface
    
End Namespace
