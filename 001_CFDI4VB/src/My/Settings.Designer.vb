Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' Ajustes de CFDI4_VB. La dirección del servicio que verifica el RFC (VerificarRFC) se lee de
    ''' la sección applicationSettings/CFDI4_VB.My.MySettings del .config del programa; sin ella
    ''' vale la de abajo, el servidor de prueba local (stubs/SatRfcServer).
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8082/registration")>
        Public ReadOnly Property CFDI3_VB_VerificarRFC_RegistrationSOAP() As String
            Get
                Return CType(Me("CFDI3_VB_VerificarRFC_RegistrationSOAP"), String)
            End Get
        End Property
    End Class
End Namespace
