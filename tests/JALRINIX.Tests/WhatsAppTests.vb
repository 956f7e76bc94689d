Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' WhatsApp (TOOLWHATSAPPCFG, Formularios.WhatsApp.Utilerías con su control WhatsAppConfiguración) contra
''' stubs/WhatsAppServer en 127.0.0.1:8085 (dispositivos.txt: instancia 67890, token-sucursal, 5216129876543),
''' con la instancia y el token que la licencia dejaría en el estado global.
''' </summary>
Public Class WhatsAppTests

    Private Const Servicio As String = "http://127.0.0.1:8085/instance"
    Private Shared Sub Ejecutar(Sql As String, ParamArray Parámetros() As Object)
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Comando.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Default is read by reflection; the settings object's string indexer then gets or sets one
    ''' setting by name, as the constructor and the tests do with WhatsAppService.
    ''' </summary>
    Private Shared ReadOnly Property Ajustes As System.Configuration.ApplicationSettingsBase
        Get
            Return CType(GetType(ZenriTor.Core.Funciones.WhatsApp).Assembly.GetType("ZenriTor.Core.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        End Get
    End Property

    ''' <summary>
    ''' NombreFiscal "EMPRESA T7" is the company name the bulk test expects in place of
    ''' [EMPRESA_RAZON_SOCIAL].
    ''' </summary>
    Public Sub New()
        ' El ajuste WhatsAppService de ZenriTor.Core apunta al servidor de prueba.
        Ajustes("WhatsAppService") = Servicio
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.WhatsAppInstancia = "67890", .WhatsAppToken = "token-sucursal"}
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro With {.NombreFiscal = "EMPRESA T7"}
    End Sub

    ' Los controles y pestañas del diseñador (campos WithEvents, Friend) se leen por reflexión.
    Private Shared Function Control(Pantalla As Object, Nombre As String) As Object
        ' WithEvents controls are properties in VB, so the lookup is by property name, including
        ' non-public ones; the result is Object, and callers use late binding on it. An unknown
        ' name leaves GetProperty returning Nothing, so GetValue fails.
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
            ' The send button turning enabled is the sign that the control has finished asking the
            ' server for the device status.
            Esperar(Function() Enviar.Enabled)
            ' Enlazado: muestra su número y cuenta lo que ya guarda el servidor.
            Assert.Same(Control(Configuración, "ctrTabItemProgresoConectado"), Pestañas.SelectedTab)
            Assert.Contains("5216129876543", CStr(Control(Configuración, "ctrEstadoConectado").Text))
            ' The stub's counters carry over between tests, so the check is relative to this
            ' starting total.
            Dim Antes = CInt(Control(Configuración, "ctrTotalEnviados").Text)

            Enviar.PerformClick()
            ' Actualizar rereads the counters, and the wait polls until the total has risen by
            ' exactly one.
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
            ' On failure the control switches to the error tab; the send button must stay disabled
            ' there.
            Esperar(Function() Control(Configuración, "ctrTabControl").SelectedTab Is Control(Configuración, "ctrTabItemProgresoError"))
            Assert.Same(Control(Configuración, "ctrTabItemProgresoError"), Control(Configuración, "ctrTabControl").SelectedTab)
            Assert.False(Control(Configuración, "ctrEnviarPrueba").Enabled)
        Finally
            Pantalla.Dispose()
            ' The settings object is shared for the whole process, so the stub address is restored
            ' even if the test fails.
            Ajustes("WhatsAppService") = Servicio
        End Try
    End Sub

    <Fact>
    Public Sub ElEnvíoMasivoMandaLaPlantillaATresClientesConSuNombre()
        ' Clearing the T7W clients and the template first lets the inserts below run again without
        ' duplicate rows.
        Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T7W%'")
        Ejecutar("DELETE FROM mensajes WHERE men_nom = 'T7 MASIVO'")
        Ejecutar("INSERT INTO mensajes (men_nom, men_con) VALUES ('T7 MASIVO', 'Hola [DOCUMENTO_CLIENTE_RAZON_SOCIAL], saludos de [EMPRESA_RAZON_SOCIAL]')")
        Ejecutar("INSERT INTO vencli (vcli_cod, vcli_nom_fis, vcli_tel1) VALUES ('T7W1', 'CLIENTE T7 UNO', '5216120007001'), ('T7W2', 'CLIENTE T7 DOS', '5216120007002'), ('T7W3', 'CLIENTE T7 TRES', '5216120007003')")
        EnviarMasivo("T7 MASIVO")
        ' El servidor guarda un mensaje por cliente, con su nombre y el de la empresa.
        Dim Guardados = Servidor("messages?limit=200")
        For Each Cliente In {"5216120007001|CLIENTE T7 UNO", "5216120007002|CLIENTE T7 DOS", "5216120007003|CLIENTE T7 TRES"}
            Dim Partes = Cliente.Split("|"c)
            ' For T7W2 the expected text is "to":"5216120007002","body":"Hola CLIENTE T7 DOS,
            ' saludos de EMPRESA T7", with both placeholders replaced.
            Assert.Contains("""to"":""" & Partes(0) & """,""body"":""Hola " & Partes(1) & ", saludos de EMPRESA T7""", Guardados)
        Next
    End Sub

    <Fact>
    Public Sub LaConfiguraciónCuentaComoInválidoElEnvíoAUnTeléfonoMalEscrito()
        Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T7W%' OR vcli_cod = 'T7X1'")
        Ejecutar("DELETE FROM mensajes WHERE men_nom = 'T7 ESTATUS'")
        Ejecutar("INSERT INTO mensajes (men_nom, men_con) VALUES ('T7 ESTATUS', 'Aviso para [DOCUMENTO_CLIENTE_RAZON_SOCIAL]')")
        Ejecutar("INSERT INTO vencli (vcli_cod, vcli_nom_fis, vcli_tel1) VALUES ('T7X1', 'CLIENTE T7 SIN TELEFONO', '12-34')")
        ' The regex takes the digits after "INVALIDO": in the statistics response, so
        ' {"INVALIDO":4,…} yields 4; if the key is absent, the group is empty and CInt throws.
        Dim Inválidos = Function() CInt(Text.RegularExpressions.Regex.Match(Servidor("statistic"), """INVALIDO"":(\d+)").Groups(1).Value)
        Dim Antes = Inválidos()
        EnviarMasivo("T7 ESTATUS")
        ' The check only asks that the count grows, so it holds however many other clients of the
        ' day also had bad numbers.
        Assert.True(Inválidos() > Antes)
        ' La ventana de configuración muestra el total que lleva el servidor.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.WhatsApp.Utilerías With {.ClaveAutorizada = "TOOLWHATSAPPCFG"}
        Try
            Pantalla.Show()
            Dim Configuración = Control(Pantalla, "ctrWhatsAppConfiguración")
            Esperar(Function() Control(Configuración, "ctrEnviarPrueba").Enabled)
            ' The form's total is compared with the server's total read at that same moment.
            Assert.Equal(Inválidos(), CInt(Control(Configuración, "ctrTotalInválidos").Text))
            Assert.True(Control(Configuración, "ctrMostrarInválidos").Visible)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ' Manda el mensaje elegido a los clientes registrados hoy, paso a paso como el usuario.
    Private Shared Sub EnviarMasivo(Mensaje As String)
        ' Each step waits on ProgressActual: step 2 is reached synchronously, while steps 3 and 4
        ' need polling.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Herramientas.WhatsAppMasivo With {.ClaveAutorizada = "TOOLWHATSAPPMASIVO"}
        Try
            Pantalla.Show()
            Application.DoEvents()
            Dim Lista = Control(Pantalla, "ctrMensajes"), Siguiente = Control(Pantalla, "ctrSiguiente")
            ' Every item is checked, so if several share the name the last one stays selected; if
            ' none matches, the selection is left as it was.
            For i = 0 To Lista.Items.Count - 1
                If Lista.Items(i).Nombre = Mensaje Then Lista.SelectedIndex = i
            Next
            Control(Pantalla, "ctrFiltro").SelectedIndex = 1
            Control(Pantalla, "ctrDelFecha").Value = Today
            Control(Pantalla, "ctrAlFecha").Value = Today
            Siguiente.PerformClick()
            Assert.Equal(2, Pantalla.ProgresoActual)
            ' El paso 2 manda el mensaje de prueba al propio dispositivo, en segundo plano.
            Siguiente.PerformClick()
            Esperar(Function() Pantalla.ProgresoActual = 3)
            Assert.Equal(3, Pantalla.ProgresoActual)
            Siguiente.PerformClick()
            Esperar(Function() Pantalla.ProgresoActual = 4)
            Assert.Equal(4, Pantalla.ProgresoActual)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UnMensajeVacíoNoSePuedeEnviar()
        Ejecutar("DELETE FROM mensajes WHERE men_nom IN ('T7 VACIO', 'T7 LLENO')")
        Ejecutar("INSERT INTO mensajes (men_nom, men_con) VALUES ('T7 VACIO', '   '), ('T7 LLENO', 'Hola')")
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Herramientas.WhatsAppMasivo With {.ClaveAutorizada = "TOOLWHATSAPPMASIVO"}
        Try
            Pantalla.Show()
            Application.DoEvents()
            Dim Lista = Control(Pantalla, "ctrMensajes"), Filtro = Control(Pantalla, "ctrFiltro")
            ' Filtro.SelectedIndex flips between 0 and 1 (1 - 0 = 1, 1 - 1 = 0), so every call
            ' really changes the origin and fires validation.
            Dim Elegir = Sub(Nombre As String)
                             For i = 0 To Lista.Items.Count - 1
                                 If Lista.Items(i).Nombre = Nombre Then Lista.SelectedIndex = i
                             Next
                             ' La validación corre al cambiar el origen de los clientes.
                             Filtro.SelectedIndex = 1 - Filtro.SelectedIndex
                         End Sub
            Elegir("T7 VACIO")
            ' Content made only of spaces counts as empty, so Siguiente stays disabled.
            Assert.False(Control(Pantalla, "ctrSiguiente").Enabled)
            Elegir("T7 LLENO")
            Assert.True(Control(Pantalla, "ctrSiguiente").Enabled)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Mensajes de WhatsApp (TOOLWHATSAPPADM) abierto como su entrada del menú (modal, acción Update): un mensaje de la
    ''' tabla mensajes se elige, se renombra, su contenido se edita en el editor de plantillas (Editar, con una variable)
    ''' y Guardar lo graba.
    ''' </summary>
    <Fact>
    Public Sub UnMensajeEditadoConSuVariableSeGuardaDesdeSuPantalla()
        ' EjecutaAplicación below looks up TOOLWHATSAPPADM in this list, so it is filled if no
        ' earlier test did.
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ' Ticks mod 100000000 gives a per-run suffix; cleanup with LIKE Nombre & "%" removes both
        ' this row and its renamed "… B" form.
        Dim Nombre = "T7 MSJ " & (Date.Now.Ticks Mod 100000000).ToString
        Dim Texto = "Hola " & Constantes.DocumentoClienteRazonSocial
        Ejecutar("INSERT INTO mensajes (men_nom, men_con) VALUES (@p0, 'Hola')", Nombre)
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        ' La entrada y el editor son modales (ShowDialog): un temporizador los trabaja desde su ciclo de mensajes.
        Dim Paso = 0, Límite = Date.Now.AddSeconds(30)
        ' A Windows Forms Timer ticks on the UI thread, and the modal loop of ShowDialog keeps it
        ' running, so this handler drives the forms while EjecutaAplicación blocks.
        Dim Reloj As New Timer With {.Interval = 100}
        AddHandler Reloj.Tick, Sub()
                                   Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.WhatsApp.Mensajes).FirstOrDefault()
                                   Dim Editor = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Utilerías.WhatsAppTemplatesEditor).FirstOrDefault()
                                   If Pantalla Is Nothing Then Exit Sub
                                   ' After the time limit, both forms are closed so the modal call
                                   ' returns and the test fails on the Paso check instead of
                                   ' hanging.
                                   If Date.Now > Límite Then
                                       If Editor IsNot Nothing Then Editor.Close()
                                       Pantalla.Close() : Exit Sub
                                   End If
                                   Dim Listado As ListView = Control(Pantalla, "ctrListado")
                                   Select Case Paso
                                       Case 0
                                           If Listado.Enabled AndAlso Control(Pantalla, "ctrNombre").Enabled Then
                                               Paso = 1
                                               ' Single throws unless exactly one row has this
                                               ' test's name in its second column.
                                               Listado.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = Nombre).Selected = True
                                               Control(Pantalla, "ctrNombre").Text = Nombre & " B"
                                               ' BeginInvoke queues the click, so the editor's
                                               ' modal loop starts after this tick returns rather
                                               ' than inside it.
                                               Pantalla.BeginInvoke(Sub() Control(Pantalla, "ctrEditar").PerformClick())
                                           End If
                                       Case 1
                                           ' El editor muestra el contenido del mensaje; se escribe con la variable y se guarda.
                                           If Editor IsNot Nothing AndAlso CType(Control(Editor, "ctrWhatsAppTemplateEditor"), ZenriTor.Core.Forms.Controles.WhatsAppTemplateEditor).TextoWhatsApp = "Hola" Then
                                               Paso = 2
                                               CType(Control(Editor, "ctrWhatsAppTemplateEditor"), ZenriTor.Core.Forms.Controles.WhatsAppTemplateEditor).TextoWhatsApp = Texto
                                               Editor.BeginInvoke(Sub() Control(Editor, "ctrGuardar").PerformClick())
                                           End If
                                       Case 2
                                           ' The editor being closed while ctrContenido shows the
                                           ' new text means the editor's save handed the text back
                                           ' to the screen.
                                           If Editor Is Nothing AndAlso Control(Pantalla, "ctrContenido").Text = Texto Then
                                               Paso = 3
                                               Pantalla.BeginInvoke(Sub() Control(Pantalla, "ctrGuardar").PerformClick())
                                           End If
                                   End Select
                               End Sub
        Reloj.Start()
        Try
            Aplicaciones.EjecutaAplicación("TOOLWHATSAPPADM")
            ' Paso 3 shows that every step ran before the screen closed.
            Assert.Equal(3, Paso)
            Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand("SELECT men_con FROM mensajes WHERE men_nom = @n", Conexión)
                Comando.Parameters.AddWithValue("@n", Nombre & " B")
                Conexión.Open()
                Assert.Equal(Texto, CStr(Comando.ExecuteScalar()))
            End Using
        Finally
            Reloj.Dispose()
            Ejecutar("DELETE FROM mensajes WHERE men_nom LIKE @p0", Nombre & "%")
        End Try
    End Sub

    ''' <summary>
    ''' Un mensaje leído al que se le cambia el código se guarda sobre su renglón (el del código original), sin
    ''' dejar un segundo renglón.
    ''' </summary>
    <Fact>
    Public Sub UnMensajeConOtroCódigoSeGuardaSobreSuRenglón()
        Dim Nombre = "T7 MSJ COD " & (Date.Now.Ticks Mod 100000000).ToString
        Ejecutar("INSERT INTO mensajes (men_nom, men_con) VALUES (@p0, 'Hola')", Nombre)
        Try
            Dim Mensaje As New ZenriTor.JALRINIX.Database.Módulos.Comunes.Mensajes.Registro
            ' The Where string is built by concatenation; Nombre holds only letters, digits and
            ' spaces.
            Assert.Equal(1, Mensaje.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "men_nom='" & Nombre & "'"}))
            ' Adding 1000 to the highest code gives a code no row has: if the highest is 57, Nuevo
            ' is 1057.
            Dim Nuevo = CInt(Comun.Ejecutar("SELECT MAX(men_cod) + 1000 FROM mensajes"))
            Mensaje.Código = Nuevo
            Assert.Equal(1, Mensaje.UpdateRecord())
            ' One row under the name shows the update rewrote the original row instead of
            ' inserting another.
            Assert.Equal(1L, CLng(Comun.Ejecutar("SELECT COUNT(*) FROM mensajes WHERE men_nom = @p0", Nombre)))
            Assert.Equal(Nuevo, CInt(Comun.Ejecutar("SELECT men_cod FROM mensajes WHERE men_nom = @p0", Nombre)))
        Finally
            Ejecutar("DELETE FROM mensajes WHERE men_nom = @p0", Nombre)
        End Try
    End Sub

End Class
