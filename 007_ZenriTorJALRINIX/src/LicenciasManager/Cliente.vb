Option Strict Off
Option Explicit On

' Messages and client of the LicenciasManager SOAP service (http://licencias.example/) for the
' contract LicenciasManagerSoap. The endpoint comes from the program's app.config
' (contract "LicenciasManager.LicenciasManagerSoap"); here it points at the local stand-in
' stubs/LicenciasServer on 127.0.0.1:8083, which always refuses.

Namespace LicenciasManager

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetServerStatusRequestBody
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetServerStatusRequest
        ''' <summary>
        ''' With IsWrapped set to False, the message adds no wrapper element of its own, so this
        ''' Name becomes the body element's name on the wire. GetServerStatusRequestBody declares no
        ''' data members, so the request carries only an empty element with this name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetServerStatus", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetServerStatusRequestBody

        ''' <summary>
        ''' Declaring the one-argument constructor below removes the implicit parameterless
        ''' constructor that VB would otherwise supply. This empty constructor keeps a way to build
        ''' the message, with Body left as Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' GetServerStatus below builds its request through this constructor and passes a new,
        ''' empty body. The request it sends therefore always has a Body.
        ''' </summary>
        Public Sub New(ByVal Body As GetServerStatusRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetServerStatusResponseBody
        ''' <summary>
        ''' EmitDefaultValue False drops the element when the string is Nothing. When a reply
        ''' arrives without it, GetServerStatusResult stays Nothing, and GetServerStatus hands that
        ''' Nothing straight back to its caller.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetServerStatusResult As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetServerStatusResponse
        ''' <summary>
        ''' Response messages declare no constructor, so VB supplies the implicit parameterless one.
        ''' The reply's body element is matched against this Name and namespace to fill Body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetServerStatusResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetServerStatusResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetLicenciaRequestBody
        ''' <summary>
        ''' No DataMember here gives a Name, so each element takes the field name exactly, accents
        ''' included (Contraseña, NúmeroDeSerie). Renaming a field therefore renames what goes on
        ''' the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String
        ''' <summary>
        ''' Order values 0 to 4 fix the element sequence as Usuario, Contraseña, NúmeroDeSerie,
        ''' TipoSistema, RFC. This holds whatever order the fields are declared in and whatever
        ''' order the client method takes its parameters in.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String
        ''' <summary>
        ''' EmitDefaultValue False applies to every string in this body. A Nothing argument leaves
        ''' that element out of the request instead of sending it as nil.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public TipoSistema As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>
        Public RFC As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetLicenciaRequest
        ''' <summary>
        ''' The layout matches the status request: one unwrapped body element named after the
        ''' operation, holding the five GetLicenciaRequestBody fields in their Order sequence.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetLicencia", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetLicenciaRequestBody

        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As GetLicenciaRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetLicenciaResponseBody
        ''' <summary>
        ''' If the reply omits GetLicenciaResult, the field stays Nothing, and GetLicencia returns
        ''' Nothing rather than raising an error.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetLicenciaResult As LicenciaReturn
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetLicenciaResponse
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetLicenciaResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetLicenciaResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetTokenRequestBody
        ''' <summary>
        ''' This body has the same five members and Order values as GetLicenciaRequestBody, but the
        ''' classes share no base type. A field added to one is not added to the others.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public TipoSistema As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>
        Public RFC As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetTokenRequest
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetToken", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetTokenRequestBody

        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As GetTokenRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetTokenResponseBody
        ''' <summary>
        ''' GetToken and GetTokenDemo both return TokenReturn. Their messages differ only in the
        ''' operation and element names.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetTokenResult As TokenReturn
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetTokenResponse
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetTokenResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetTokenResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetTokenDemoRequestBody
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public TipoSistema As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>
        Public RFC As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetTokenDemoRequest
        ''' <summary>
        ''' The element name GetTokenDemo is what tells the service which operation is meant; the
        ''' body fields are identical to GetToken's.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetTokenDemo", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetTokenDemoRequestBody

        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As GetTokenDemoRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetTokenDemoResponseBody
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetTokenDemoResult As TokenReturn
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetTokenDemoResponse
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetTokenDemoResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetTokenDemoResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetMensajesRequestBody
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public TipoSistema As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>
        Public Mayor As Integer
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=5)>
        Public Menor As Integer
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=6)>
        Public Compilación As Integer
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=7)>
        Public Revisión As Integer
        ''' <summary>
        ''' ModoDesarrollador follows the same rule: False is never written, and the element appears
        ''' only when it is True.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=8)>
        Public ModoDesarrollador As Boolean
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetMensajesRequest
        ''' <summary>
        ''' Unlike the five-string bodies, this one carries no RFC; instead it adds the four version
        ''' parts and ModoDesarrollador after TipoSistema.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetMensajes", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetMensajesRequestBody

        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As GetMensajesRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetMensajesResponseBody
        ''' <summary>
        ''' The result is an array. An omitted element leaves it Nothing, while an empty element
        ''' gives a zero-length array, so callers of GetMensajes must handle both cases before
        ''' looping.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetMensajesResult As MensajesReturn()
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetMensajesResponse
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetMensajesResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetMensajesResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class LeerMensajeRequestBody
        ''' <summary>
        ''' LeerMensajeRequestBody carries only user, password and serial, followed by Id; it has no
        ''' TipoSistema or RFC.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String
        ''' <summary>
        ''' Id is the last member, with Order 3. Because of EmitDefaultValue False, an Id of 0 is
        ''' left out of the request entirely.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public Id As Integer
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class LeerMensajeRequest
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="LeerMensaje", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As LeerMensajeRequestBody

        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As LeerMensajeRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class LeerMensajeResponseBody
        ''' <summary>
        ''' LeerMensajeResult is Nothing whenever the reply omits it, and LeerMensaje passes that
        ''' Nothing on unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public LeerMensajeResult As LeerMensajeReturn
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class LeerMensajeResponse
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="LeerMensajeResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As LeerMensajeResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetDNSRutaRequestBody
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public TipoSistema As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>
        Public RFC As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetDNSRutaRequest
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetDNSRuta", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetDNSRutaRequestBody

        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As GetDNSRutaRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetDNSRutaResponseBody
        ''' <summary>
        ''' As with the other results, a missing GetDNSRutaResult reaches GetDNSRuta's caller as
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetDNSRutaResult As DNSReturn
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetDNSRutaResponse
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetDNSRutaResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetDNSRutaResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetWhatsAppRequestBody
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public TipoSistema As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>
        Public RFC As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetWhatsAppRequest
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetWhatsApp", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetWhatsAppRequestBody

        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As GetWhatsAppRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetWhatsAppResponseBody
        ''' <summary>
        ''' GetWhatsAppResult is read exactly like the licence and token results: one member at
        ''' Order 0 inside the response body.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetWhatsAppResult As WhatsAppReturn
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetWhatsAppResponse
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetWhatsAppResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetWhatsAppResponseBody
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetNuovoPayRequestBody
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public Usuario As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=1)>
        Public Contraseña As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=2)>
        Public NúmeroDeSerie As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=3)>
        Public TipoSistema As String
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=4)>
        Public RFC As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetNuovoPayRequest
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetNuovoPay", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetNuovoPayRequestBody

        Public Sub New()
        End Sub

        Public Sub New(ByVal Body As GetNuovoPayRequestBody)
            Me.Body = Body
        End Sub
    End Class

    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://licencias.example/")>
    Partial Public Class GetNuovoPayResponseBody
        ''' <summary>
        ''' GetNuovoPayResult is a plain String, like the status result, rather than a structured
        ''' return type.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=False, Order:=0)>
        Public GetNuovoPayResult As String
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=False)>
    Partial Public Class GetNuovoPayResponse
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetNuovoPayResponse", [Namespace]:="http://licencias.example/", Order:=0)>
        Public Body As GetNuovoPayResponseBody
    End Class

    Partial Public Class LicenciasManagerSoapClient
        Inherits System.ServiceModel.ClientBase(Of LicenciasManagerSoap)

        ''' <summary>
        ''' The parameterless ClientBase constructor takes this contract's endpoint from the
        ''' application configuration, so address, binding and timeouts are changed there.
        ''' Construction fails if the configuration holds no endpoint, or more than one, for the
        ''' contract.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Each method builds the request message, calls the matching operation on MyBase.Channel
        ''' synchronously and returns the single field inside the reply's Body. The first call opens
        ''' the client. No exception is caught here, so a refused connection, timeout or SOAP fault
        ''' reaches the caller as the WCF exception.
        ''' </summary>
        Public Function GetServerStatus() As String
            Return MyBase.Channel.GetServerStatus(New GetServerStatusRequest(New GetServerStatusRequestBody)).Body.GetServerStatusResult
        End Function

        ''' <summary>
        ''' Inside the With initializer, .Usuario names the new body's field and the bare Usuario
        ''' names the parameter, so each argument lands in the field of the same name. The wire
        ''' order still comes only from the Order attributes.
        ''' </summary>
        Public Function GetLicencia(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal TipoSistema As String, ByVal RFC As String) As LicenciaReturn
            Return MyBase.Channel.GetLicencia(New GetLicenciaRequest(New GetLicenciaRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .TipoSistema = TipoSistema, .RFC = RFC})).Body.GetLicenciaResult
        End Function

        Public Function GetToken(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal TipoSistema As String, ByVal RFC As String) As TokenReturn
            ' The argument list matches GetLicencia one for one, so a call can be switched between
            ' the two operations without reshaping its arguments.
            Return MyBase.Channel.GetToken(New GetTokenRequest(New GetTokenRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .TipoSistema = TipoSistema, .RFC = RFC})).Body.GetTokenResult
        End Function

        Public Function GetTokenDemo(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal TipoSistema As String, ByVal RFC As String) As TokenReturn
            Return MyBase.Channel.GetTokenDemo(New GetTokenDemoRequest(New GetTokenDemoRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .TipoSistema = TipoSistema, .RFC = RFC})).Body.GetTokenDemoResult
        End Function

        ''' <summary>
        ''' The nine arguments go into the fields of the same names. Version parts equal to 0, or
        ''' ModoDesarrollador False, produce no element in the request (see GetMensajesRequestBody).
        ''' </summary>
        Public Function GetMensajes(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal TipoSistema As String, ByVal Mayor As Integer, ByVal Menor As Integer, ByVal Compilación As Integer, ByVal Revisión As Integer, ByVal ModoDesarrollador As Boolean) As MensajesReturn()
            Return MyBase.Channel.GetMensajes(New GetMensajesRequest(New GetMensajesRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .TipoSistema = TipoSistema, .Mayor = Mayor, .Menor = Menor, .Compilación = Compilación, .Revisión = Revisión, .ModoDesarrollador = ModoDesarrollador})).Body.GetMensajesResult
        End Function

        ''' <summary>
        ''' LeerMensaje sends no TipoSistema or RFC. Id is passed as given, and an Id of 0 is not
        ''' written on the wire.
        ''' </summary>
        Public Function LeerMensaje(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal Id As Integer) As LeerMensajeReturn
            Return MyBase.Channel.LeerMensaje(New LeerMensajeRequest(New LeerMensajeRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .Id = Id})).Body.LeerMensajeResult
        End Function

        Public Function GetDNSRuta(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal TipoSistema As String, ByVal RFC As String) As DNSReturn
            ' GetDNSRuta takes the same five strings as GetLicencia and returns DNSReturn,
            ' unwrapped from the reply body the same way.
            Return MyBase.Channel.GetDNSRuta(New GetDNSRutaRequest(New GetDNSRutaRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .TipoSistema = TipoSistema, .RFC = RFC})).Body.GetDNSRutaResult
        End Function

        Public Function GetWhatsApp(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal TipoSistema As String, ByVal RFC As String) As WhatsAppReturn
            Return MyBase.Channel.GetWhatsApp(New GetWhatsAppRequest(New GetWhatsAppRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .TipoSistema = TipoSistema, .RFC = RFC})).Body.GetWhatsAppResult
        End Function

        ''' <summary>
        ''' This takes the same five arguments as GetLicencia and GetToken, but the reply is a bare
        ''' String read from GetNuovoPayResult.
        ''' </summary>
        Public Function GetNuovoPay(ByVal Usuario As String, ByVal Contraseña As String, ByVal NúmeroDeSerie As String, ByVal TipoSistema As String, ByVal RFC As String) As String
            Return MyBase.Channel.GetNuovoPay(New GetNuovoPayRequest(New GetNuovoPayRequestBody With {.Usuario = Usuario, .Contraseña = Contraseña, .NúmeroDeSerie = NúmeroDeSerie, .TipoSistema = TipoSistema, .RFC = RFC})).Body.GetNuovoPayResult
        End Function
    End Class

End Namespace
