Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' Ajustes de la biblioteca; se leen de la sección ZenriTor.Core.My.MySettings
    ''' (applicationSettings) del .config del programa que la usa.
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

        ''' <summary>Servicio de consulta de estatus de CFDI del SAT (por omisión, stubs/PacServer en este equipo).</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8081/ConsultaCFDIService.svc")>
        Public ReadOnly Property SatConsultaCFDIService() As String
            Get
                Return CType(Me("SatConsultaCFDIService"), String)
            End Get
        End Property

        ''' <summary>Servicio de búsqueda de códigos postales (postalCodeSearch); los programas y las pruebas lo apuntan a stubs/CodigosPostalesServer.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://api.geonames.org/")>
        Public ReadOnly Property CodigosPostalesService() As String
            Get
                Return CType(Me("CodigosPostalesService"), String)
            End Get
        End Property

        ''' <summary>Inicio de la dirección de las instancias de WhatsApp (se le agrega la instancia); los programas y las pruebas lo apuntan a stubs/WhatsAppServer.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.chat-api.com/instance")>
        Public ReadOnly Property WhatsAppService() As String
            Get
                Return CType(Me("WhatsAppService"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.ZenriTor.Core.My.MySettings
            Get
                Return Global.ZenriTor.Core.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
