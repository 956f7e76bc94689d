Option Strict Off
Option Explicit On

' Tipos del servicio LicenciasManager (SOAP, http://licencias.example/) que usa la interfaz
' LicenciasManagerSoap: mensajes de petición/respuesta, LicenciaReturn y el cliente. El extremo
' (dirección) se lee del app.config, contrato "LicenciasManager.LicenciasManagerSoap".

Namespace LicenciasManager

    <System.Runtime.Serialization.DataContractAttribute(Name:="LicenciaReturn", [Namespace]:="http://servicios.example/")>
    Partial Public Class LicenciaReturn

        ''' <summary>
        ''' With EmitDefaultValue False, a Licencia left as Nothing is left out of the serialized
        ''' XML rather than written as an empty element. When the element is missing on reading, the
        ''' property stays Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False)>
        Public Property Licencia As String

    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetLicenciaRequestBody

        ''' <summary>
        ''' Order 0 to 4 fixes the element sequence in the request body as Usuario, Contraseña,
        ''' NúmeroDeSerie, TipoSistema, RFC. Any field left as Nothing is omitted instead of sent
        ''' empty.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public TipoSistema As String

        ''' <summary>
        ''' RFC is serialized last (Order 4), after TipoSistema, whatever order the fields are
        ''' assigned in.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>
        Public RFC As String

    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetLicenciaRequest

        ''' <summary>
        ''' The message contract is not wrapped, so this single member is itself the SOAP body
        ''' element GetLicencia in the service namespace, and the fields of GetLicenciaRequestBody
        ''' become its children.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetLicencia", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetLicenciaRequestBody

        ''' <summary>
        ''' Creates an empty request with Body left as Nothing, to be set afterwards.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As GetLicenciaRequestBody)
            Me.Body = Body
        End Sub

    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetLicenciaResponseBody

        ''' <summary>
        ''' When the response lacks this element, GetLicenciaResult stays Nothing and GetLicencia
        ''' passes that Nothing on to its caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetLicenciaResult As LicenciaReturn

    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetLicenciaResponse

        ''' <summary>
        ''' The response is also unwrapped: the body element GetLicenciaResponse maps onto this
        ''' member, and GetLicencia reads GetLicenciaResult from it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetLicenciaResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetLicenciaResponseBody

    End Class

    ' Las demás operaciones del contrato no se llaman desde este programa: sus mensajes no llevan
    ' miembros.
    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetServerStatus", WrapperNamespace:="http://licencias.example/", IsWrapped:=True)>
    Partial Public Class GetServerStatusRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetServerStatusResponse", WrapperNamespace:="http://licencias.example/", IsWrapped:=True)>
    Partial Public Class GetServerStatusResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetToken", WrapperNamespace:="http://licencias.example/", IsWrapped:=True)>
    Partial Public Class GetTokenRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetTokenResponse", WrapperNamespace:="http://licencias.example/", IsWrapped:=True)>
    Partial Public Class GetTokenResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetTokenDemo", WrapperNamespace:="http://licencias.example/", IsWrapped:=True)>
    Partial Public Class GetTokenDemoRequest
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="GetTokenDemoResponse", WrapperNamespace:="http://licencias.example/", IsWrapped:=True)>
    Partial Public Class GetTokenDemoResponse
    End Class

    Partial Public Class LicenciasManagerSoapClient
        Inherits System.ServiceModel.ClientBase(Of LicenciasManagerSoap)

        ''' <summary>
        ''' The ClientBase constructor with no arguments takes the endpoint for the
        ''' LicenciasManagerSoap contract from the application configuration. It throws when the
        ''' configuration has no single matching endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Hides the message contract from callers: the five arguments are packed into one request
        ''' body, sent through the channel, and only the LicenciaReturn inside the response body is
        ''' returned.
        ''' </summary>
        Public Function GetLicencia(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal TipoSistema As String, ByVal RFC As String) As LicenciaReturn
            Dim inValue As New GetLicenciaRequest(New GetLicenciaRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .TipoSistema = TipoSistema, .RFC = RFC})
            ' Nothing is caught here, so SOAP faults and communication errors reach the caller as
            ' exceptions.
            Dim retVal As GetLicenciaResponse = MyBase.Channel.GetLicencia(inValue)
            Return retVal.Body.GetLicenciaResult
        End Function

    End Class

End Namespace
