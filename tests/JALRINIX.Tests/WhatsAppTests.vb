Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' WhatsApp (TOOLWHATSAPPCFG, Formularios.WhatsApp.Utilerías con su control WhatsAppConfiguración) contra
''' stubs/WhatsAppServer en 127.0.0.1:8085 (dispositivos.txt: instancia 67890, token-sucursal, 5216129876543),
''' con la instancia y el token que la licencia dejaría en el estado global.
''' </summary>
Public Class WhatsAppTests

    Private Const Servicio As String = "http://127.0.0.1:8085/instance"

    Private Shared ReadOnly Property Ajustes As System.Configuration.ApplicationSettingsBase
        Get
            Return CType(GetType(ZenriTor.Core.Funciones.WhatsApp).Assembly.GetType("ZenriTor.Core.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        End Get
    End Property

    Public Sub New()
        ' El ajuste WhatsAppService de ZenriTor.Core apunta al servidor de prueba.
        Ajustes("WhatsAppService") = Servicio
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.WhatsAppInstancia = "67890", .WhatsAppToken = "token-sucursal"}
    End Sub

    Private Shared Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Los controles y pestañas del diseñador (campos WithEvents, Friend) se leen por reflexión.
    Private Shared Function Control(Pantalla As Object, Nombre As String) As Object
        Return Pantalla.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    Private Shared Function Servidor(Operación As String) As String
        Using Cliente As New Net.WebClient With {.Encoding = Text.Encoding.UTF8}
            Return Cliente.DownloadString(Servicio & "67890/" & Operación & If(Operación.Contains("?"), "&", "?") & "token=token-sucursal")
        End Using
    End Function

    <Fact>
    Public Sub LaConfiguraciónMuestraElDispositivoYEnvíaElMensajeDePrueba()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.WhatsApp.Utilerías With {.ClaveAutorizada = "TOOLWHATSAPPCFG"}
        Try
            Pantalla.Show()
            Dim Configuración = Control(Pantalla, "ctrWhatsAppConfiguración")
            Dim Enviar = Control(Configuración, "ctrEnviarPrueba"), Pestañas = Control(Configuración, "ctrTabControl")
            Esperar(Function() Enviar.Enabled)
            ' Enlazado: muestra su número y cuenta lo que ya guarda el servidor.
            Assert.Same(Control(Configuración, "ctrTabItemProgresoConectado"), Pestañas.SelectedTab)
            Assert.Contains("5216129876543", CStr(Control(Configuración, "ctrEstadoConectado").Text))
            Dim Antes = CInt(Control(Configuración, "ctrTotalEnviados").Text)

            Enviar.PerformClick()
            Control(Configuración, "ctrActualizar").PerformClick()
            Esperar(Function() CInt(Control(Configuración, "ctrTotalEnviados").Text) = Antes + 1)
            Assert.Equal(Antes + 1, CInt(Control(Configuración, "ctrTotalEnviados").Text))
            ' El servidor guarda el mensaje de prueba, enviado al teléfono del propio dispositivo.
            Dim Último = Servidor("messages?filter=sent&limit=1")
            Assert.Contains("""to"":""5216129876543""", Último)
            Assert.Contains("""body"":""Mensaje de prueba""", Último)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SinRespuestaDelServicioMuestraLaVistaDeError()
        ' Un puerto donde nada escucha: el cliente devuelve "[Sin respuesta]".
        Ajustes("WhatsAppService") = "http://127.0.0.1:9/instance"
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.WhatsApp.Utilerías With {.ClaveAutorizada = "TOOLWHATSAPPCFG"}
        Try
            Pantalla.Show()
            Dim Configuración = Control(Pantalla, "ctrWhatsAppConfiguración")
            Esperar(Function() Control(Configuración, "ctrTabControl").SelectedTab Is Control(Configuración, "ctrTabItemProgresoError"))
            Assert.Same(Control(Configuración, "ctrTabItemProgresoError"), Control(Configuración, "ctrTabControl").SelectedTab)
            Assert.False(Control(Configuración, "ctrEnviarPrueba").Enabled)
        Finally
            Pantalla.Dispose()
            Ajustes("WhatsAppService") = Servicio
        End Try
    End Sub

End Class
