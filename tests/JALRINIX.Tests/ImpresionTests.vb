Imports System.Net.Sockets
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Servidor de comandas de Restaurantes e impresión directa (Módulos/Restaurantes, ImpresiónDirecta,
''' Templates) sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global
''' que llenaría el arranque tras la licencia. La impresora es la de texto de 006 (nombre "FILE:ruta").
''' </summary>
Public Class ImpresionTests

    ''' <summary>
    ''' Registry subdirectory for these tests; the constructor sets it as DirectorioRegEdit, and the
    ''' parameters-screen test reads the saved port back from RegistroWindows.Path followed by this
    ''' name.
    ''' </summary>
    Private Const Directorio As String = "IMPRESIONTESTS"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts with the connection, branch
    ''' 01 and user ADMIN set here; tests that need a company or a license set them themselves.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ' The command-server test replaces this with the working company's RFC, so the port it
        ' saves lands under a different key from this one.
        VariablesGlobales.EstructuraGlobal.DirectorioRegEdit = Directorio
    End Sub

    Private Shared Function PuertoLibre() As Integer
        ' Binding to port 0 lets the operating system pick an unused loopback port; the listener
        ' is stopped right away so the server under test can take that port.
        Dim Escucha As New TcpListener(Net.IPAddress.Loopback, 0)
        Escucha.Start()
        Dim Puerto = CType(Escucha.LocalEndpoint, Net.IPEndPoint).Port
        Escucha.Stop()
        Return Puerto
    End Function

    ' Envía una petición al servidor y lee la respuesta hasta su fin (Chr(3)).
    Private Shared Function Pedir(Puerto As Integer, Petición As String) As String
        ' The answer has no length prefix, so the loop gathers chunks until the text ends with
        ' Chr(3) or the server closes the connection.
        Using Cliente As New TcpClient("127.0.0.1", Puerto)
            Dim Flujo = Cliente.GetStream()
            Dim Bytes = Text.Encoding.UTF8.GetBytes(Petición)
            Flujo.Write(Bytes, 0, Bytes.Length)
            ' A Read that gets no data for 10 seconds throws an IOException, so a silent server
            ' fails the test instead of hanging it.
            Flujo.ReadTimeout = 10000
            Dim Respuesta As New Text.StringBuilder
            Dim Búfer(4095) As Byte
            Do
                Dim Leídos = Flujo.Read(Búfer, 0, Búfer.Length)
                ' Zero bytes read means the server closed its side; whatever arrived so far is
                ' returned, and the callers' EndsWith assertions then fail.
                If Leídos = 0 Then Exit Do
                Respuesta.Append(Text.Encoding.UTF8.GetString(Búfer, 0, Leídos))
            Loop Until Respuesta.ToString.EndsWith(Chr(3))
            Return Respuesta.ToString
        End Using
    End Function

    ''' <summary>
    ''' El puerto del servidor de comandas se graba desde la pantalla de parámetros (RESCFGPAR, como la abre el menú, con
    ''' la empresa de trabajo de un acceso anterior); en el acceso siguiente (Principal → Seguridad) el servidor arranca
    ''' en ese puerto y contesta a un cliente.
    ''' </summary>
    <Fact>
    Public Sub ElServidorDeComandasArrancaAlEntrarYContestaLasPeticionesDeUnCliente()
        ' Runs first: the RFC used as registry directory below comes from EmpresaDeTrabajo, which
        ' the constructor does not set.
        ReportesTests.EstadoDelArranque()
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.EsDemostrativo = True}
        ' The license is demonstrative but carries both Restaurants specials, joined with a comma.
        VariablesGlobales.EstructuraGlobal.Licencia.Especiales = Constantes.LicenciaEspeciales_Restaurantes & "," & Constantes.LicenciaEspeciales_Restaurantes_Servidor_Comandas
        ' The port written by the parameters screen ends up under RegistroWindows.Path plus this
        ' RFC; Llave keeps that path so the Finally block can remove the Port value.
        VariablesGlobales.EstructuraGlobal.DirectorioRegEdit = VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RFC
        VariablesGlobales.EstructuraGlobal.Configuración = New ZenriTor.JALRINIX.Database.Módulos.Comunes.Configuración.Registro ' como la deja SeleccionarEmpresa
        VariablesGlobales.EstructuraGlobal.Configuración.FillRecord(Nothing)
        Dim Llave = ZenriTor.Core.Aplicación.RegistroWindows.Path & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit
        ' The free port is chosen before saving, so the request calls below know where the server
        ' listens.
        Dim Puerto = PuertoLibre()
        Dim Avisos As New List(Of String)
        ' The dictionary keys, by form type, the action to run on the window that opens; here it
        ' writes the port on the parameters screen and saves it.
        ReportesTests.ConVentanas(Sub() Aplicaciones.EjecutaAplicación("RESCFGPAR"), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(ZenriTor.JALRINIX.Formularios.Restaurantes.Configuración.Parámetros), Sub(V)
                ' The control is taken as Object so Value and PerformClick are bound late without
                ' naming its type; Single throws if the name matches zero or several controls.
                Dim Campo = DirectCast(V.Controls.Find("ctrPuertoServidor", True).Single(), Object)
                Esperar(Function() Campo.Enabled)
                ' The free port is typed into the field as a user would, so the screen's own save
                ' path stores it.
                Campo.Value = Puerto
                DirectCast(V.Controls.Find("ctrGuardar", True).Single(), Object).PerformClick()
                ' The screen's DialogResult leaves None only once saving ends the dialog, so the
                ' test waits for that before going on.
                Esperar(Function() V.DialogResult <> DialogResult.None)
            End Sub}})

        ' Declared outside Try so the Finally block can restore the configuration system and stop
        ' the server even when an assertion fails.
        Dim Ventana As New ZenriTor.JALRINIX.Formularios.Principal, Cambiar As Reflection.MethodInfo = Nothing, Anterior As Object = Nothing
        Try
            ' Los clientes del servidor de licencias leen su dirección de la configuración del programa.
            Cambiar = GetType(Configuration.ConfigurationManager).GetMethod("ChangeConfigurationSystem", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
            ' ChangeConfigurationSystem is a non-public static of ConfigurationManager; the
            ' program's .config is opened from the assembly that holds Aplicaciones, and the
            ' returned previous system is kept in Anterior for the Finally block.
            Anterior = Cambiar.Invoke(Nothing, {New ConfiguraciónDelPrograma(Configuration.ConfigurationManager.OpenExeConfiguration(GetType(Aplicaciones).Assembly.Location))})
            ' El cierre de la ventana principal (sin sesión: la que deja el arranque) lleva al acceso.
            Dim Cierre As New FormClosingEventArgs(CloseReason.UserClosing, False)
            ' The private FormClosing handler is invoked by reflection on a Principal that was
            ' never shown; the Seguridad login that follows gets ADMIN and admin and is accepted.
            ReportesTests.ConVentanas(Sub() GetType(ZenriTor.JALRINIX.Formularios.Principal).GetMethod("Principal_FormClosing", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Ventana, {Ventana, Cierre}), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(ZenriTor.JALRINIX.Formularios.Seguridad), Sub(V)
                    V.Controls.Find("ctrUsuario", True)(0).Text = "ADMIN"
                    V.Controls.Find("ctrContraseña", True)(0).Text = "admin"
                    DirectCast(V.Controls.Find("ctrAceptar", True)(0), Button).PerformClick()
                End Sub}})
            ' Avisos collects the messages shown on both screens, and joining them into the
            ' failure text shows why a login or save went wrong.
            Assert.True(Cierre.Cancel, String.Join(vbLf, Avisos)) ' la ventana sigue abierta
            ' A successful login through Seguridad leaves ADMIN as the working user.
            Assert.Equal("ADMIN", VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Código)
            Dim Servidor = CType(Campo(Ventana, "ctrRestauranteServidor"), ZenriTor.JALRINIX.Controles.RestauranteServidor)
            ' The test polls until the server object exists and Estatus() reports True before
            ' sending any request.
            Esperar(Function() Servidor.Servidor IsNot Nothing AndAlso Servidor.Servidor.Estatus())
            Assert.True(Servidor.Servidor IsNot Nothing, String.Join(vbLf, Avisos))

            ' Sin cabecera ni instrucciones la petición se rechaza.
            Dim Respuesta = Pedir(Puerto, "{""Parametros"":{""Mesero"":""MESA 4""}}")
            ' Every reply, rejected or not, ends with Chr(3), the terminator Pedir waits for.
            Assert.EndsWith(Chr(3), Respuesta)
            Assert.Contains("""Estatus"":false", Respuesta)
            Assert.Contains("No se puede enviar petición sin cabecera e instrucciones", Respuesta)

            ' Un mensaje que no es JSON también recibe su respuesta.
            Respuesta = Pedir(Puerto, "hola")
            ' Even text that cannot be parsed gets a terminated reply with Estatus false instead
            ' of a dropped connection.
            Assert.EndsWith(Chr(3), Respuesta)
            Assert.Contains("""Estatus"":false", Respuesta)

            ' Una comanda con usuario: el mesero se valida contra los vendedores antes de guardarla.
            Respuesta = Pedir(Puerto, "{""Cabecera"":{""Usuario"":""NADIE"",""Password"":""x"",""TipoAcceso"":1}," &
                                      """Instrucciones"":{""Modulo"":""Restaurantes"",""Clase"":""Comanda"",""Funcion"":""Guardar""}," &
                                      """Parametros"":{""Mesero"":""MESA 4"",""Artículos"":[""X""],""Cantidad"":[""""]}}")
            ' With user NADIE in the header the reply carries Estatus false and Usuario Inválido,
            ' so no comanda is saved.
            Assert.Contains("""Estatus"":false", Respuesta)
            Assert.Contains("Usuario Inválido", Respuesta)
            ' El cliente cerró: el hilo de cada conexión la quita de la lista antes de que el servidor se detenga y la recorra.
            Esperar(Function() Servidor.Servidor.ClientesConectados.Count = 0)
        Finally
            ' Anterior is Nothing when the swap failed or never ran, and then there is nothing to
            ' restore.
            If Anterior IsNot Nothing Then Cambiar.Invoke(Nothing, {Anterior})
            ' Stopping the server releases the port and its connection threads before the window
            ' is disposed.
            CType(Campo(Ventana, "ctrRestauranteServidor"), ZenriTor.JALRINIX.Controles.RestauranteServidor).Detener()
            Ventana.Dispose()
            ' Opened writable; OpenSubKey returns Nothing when the key is missing, and DeleteValue
            ' with False ignores a missing Port value.
            Using Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Llave, True)
                If Registro IsNot Nothing Then Registro.DeleteValue("Port", False)
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub ElTicketDePreparaciónSaleConLosCamposDeLaPlantillaGuardada()
        ' The N GUID format gives 32 hex digits without hyphens, so each run writes to its own
        ' temp file.
        Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "impresion-preparacion-" & Guid.NewGuid.ToString("N") & ".txt")
        ' The first line sets a 32-character width; {COCINA|1} is centered on it, giving the 13
        ' leading spaces of (32 - 6) / 2 asserted below, and the DETALLE block repeats for each
        ' row.
        Dim Plantilla = String.Join(vbCrLf, {"CARACTERES POR RENGLÓN=32",
                                             "{COCINA|1}",
                                             "{[DOCUMENTO_NOMBRE_TICKET]|0|0|20}",
                                             "<DETALLE>",
                                             "{[DOCUMENTO_CANTIDAD_VENTA]|2|0|6}{[ARTICULO_DESCRIPCION]|0|7|25}",
                                             "{[COMENTARIO]|0|2|30}",
                                             "</DETALLE>"})
        ' The stored template is read first and written back in Finally, since the test changes
        ' the shared rescfgpar row.
        Dim Antes = Valor("SELECT rcp_cfg_pre FROM rescfgpar")
        Dim Parámetros As New ZenriTor.JALRINIX.Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
        ' The test requires FillRecord and UpdateRecord to each report 1.
        Assert.Equal(1, Parámetros.FillRecord())
        Parámetros.ConfiguraciónPreparación = Plantilla
        Try
            Assert.Equal(1, Parámetros.UpdateRecord())

            ' Como el hilo de GuardarComanda: la plantilla guardada y una impresora por clasificación.
            Dim Guardada As New ZenriTor.JALRINIX.Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
            ' A fresh record is read so printing uses the template as stored, not the one still
            ' held in Parámetros.
            Guardada.FillRecord()
            Dim Renglones As New List(Of Restaurantes.RenglonesPreparación) From {
                New Restaurantes.RenglonesPreparación With {.Cantidad = 2, .Descripción = "HAMBURGUESA", .Comentario = "SIN CEBOLLA", .Clasificación = "COC"},
                New Restaurantes.RenglonesPreparación With {.Cantidad = 1, .Descripción = "REFRESCO", .Comentario = "", .Clasificación = "BAR"}}
            ' Each classification maps to its own FILE: printer, so rows land in separate files:
            ' COC in Archivo and BAR in Archivo plus .bar.
            Dim Impresoras As New Dictionary(Of String, String) From {{"COC", "FILE:" & Archivo}, {"BAR", "FILE:" & Archivo & ".bar"}}

            ' Nothing goes as the first argument; MESA 4 is what [DOCUMENTO_NOMBRE_TICKET] prints
            ' on the second line.
            Restaurantes.ImprimeTicketPreparación(Nothing, Renglones, Guardada.ConfiguraciónPreparación, Impresoras, "MESA 4")

            Dim Cocina = IO.File.ReadAllLines(Archivo)
            Assert.Equal("             COCINA", Cocina(0))
            Assert.Equal("MESA 4", Cocina(1))
            ' The quantity takes 2 decimals right-aligned in 6 columns ("  2.00"), and the
            ' description starts at column 7 after one space.
            Assert.Equal("  2.00 HAMBURGUESA", Cocina(2))
            ' The comment field starts at column 2.
            Assert.Equal("  SIN CEBOLLA", Cocina(3))
            ' The COC file holds only rows of that classification.
            Assert.DoesNotContain(Cocina, Function(Línea) Línea.Contains("REFRESCO"))
            Dim Barra = IO.File.ReadAllText(Archivo & ".bar")
            Assert.Contains("  1.00 REFRESCO", Barra)
            ' The call is expected to empty the list it receives.
            Assert.Empty(Renglones)
        Finally
            Valor("UPDATE rescfgpar SET rcp_cfg_pre=@p0", Antes)
            ' File.Delete does not throw for a missing file, so cleanup works even if printing
            ' never created one.
            IO.File.Delete(Archivo)
            IO.File.Delete(Archivo & ".bar")
        End Try
    End Sub

    ' Un renglón de 40 caracteres con un importe alineado a la derecha en las columnas 28 a 39.
    Private Shared Function Línea(Izquierda As String, Importe As String) As String
        ' PadRight and PadLeft never cut longer text, so the result exceeds 40 characters when
        ' either part is too long.
        Return Izquierda.PadRight(28) & Importe.PadLeft(12)
    End Function

    ''' <summary>
    ''' Builds a point-of-sale document in memory with caja C1, cashier CAJERO UNO and the given
    ''' payments; Remisión carries the folio, status and amounts.
    ''' </summary>
    Private Shared Function Ticket(Folio As String, Estatus As String, Total As Decimal, Optional Efectivo As Decimal = 0, Optional Cambio As Decimal = 0, Optional Tarjeta As Decimal = 0) As ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos.Registro
        Dim Documento As New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos.Registro With {
            .Folio = Folio, .Caja = "C1", .Nombre = "CAJERO UNO", .Fecha = Date.Now,
            .PagoEfectivo = Efectivo, .PagoCambio = Cambio, .PagoTarjeta = Tarjeta}
        With Documento.Remisión
            .Folio = Folio
            .Estatus = Estatus
            ' The total is split back into subtotal and tax: 116 gives 100 and 16; 150 gives about
            ' 129.31 and 20.69, in Decimal.
            .SubTotal = Total / 1.16D
            .Impuesto = Total - .SubTotal
            .Total = Total
        End With
        Return Documento
    End Function

    Private Shared Sub EmpresaDeTrabajo()
        ' [EMPRESA_RAZON_SOCIAL] prints this name; a new DatosLicencia replaces whatever license
        ' an earlier test left behind.
        VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro With {.NombreFiscal = "TACOS EL PUERTO SA DE CV"}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia
    End Sub

    <Fact>
    Public Sub ElTicketDeVentaSaleConLosDatosDelDocumentoYSusRenglones()
        ' Needed before printing because the template's first line reads the working company's
        ' name.
        EmpresaDeTrabajo()
        Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "impresion-ticket-" & Guid.NewGuid.ToString("N") & ".txt")
        ' The description is cut to 20 columns and the row total goes right-aligned into columns
        ' 28 to 39, the same layout Línea builds.
        Dim Plantilla = String.Join(vbCrLf, {"CARACTERES POR RENGLÓN=40",
                                             "{[EMPRESA_RAZON_SOCIAL]|1}",
                                             "{TICKET [DOCUMENTO_FOLIO_VENTA] CAJA [DOCUMENTO_CAJA]}",
                                             "<DETALLE>",
                                             "{[DOCUMENTO_CANTIDAD_VENTA]|2|0|6}{[ARTICULO_DESCRIPCION]|0|7|20}{[DOCUMENTO_TOTAL_RENGLON]|2|28|12}",
                                             "</DETALLE>",
                                             "{TOTAL}{[DOCUMENTO_TOTAL]|2|28|12}",
                                             "{EFECTIVO}{[DOCUMENTO_CAJERO_PAGO_EN_EFECTIVO]|2|28|12}",
                                             "{CAMBIO}{[DOCUMENTO_CAJERO_CAMBIO]|2|28|12}"})
        Dim Documento = Ticket("15", Constantes.EstatusActivo, 150D, Efectivo:=200D, Cambio:=50D)
        Documento.Remisión.Renglones.Add(New ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Renglones.Registro With {.Cantidad = 2, .Descripción = "TACO DE PESCADO", .Total = 90D})
        ' The CRLF in the description splits it: the second part prints on its own line, indented
        ' to column 7, without quantity or total.
        Documento.Remisión.Renglones.Add(New ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Renglones.Registro With {.Cantidad = 3, .Descripción = "AGUA FRESCA" & vbCrLf & "DE JAMAICA", .Total = 60D})
        Try
            ' With a FILE: printer name the text ticket is written to that path, which the
            ' assertions then read line by line.
            ImpresiónDirecta.ImprimeTicket(Nothing, Plantilla, "FILE:" & Archivo, Documento)

            Dim Líneas = IO.File.ReadAllLines(Archivo)
            ' A 24-character name centered in 40 columns gets (40 - 24) / 2 = 8 leading spaces.
            Assert.Equal("        TACOS EL PUERTO SA DE CV", Líneas(0))
            Assert.Equal("TICKET 15 CAJA C1", Líneas(1))
            Assert.Equal(Línea("  2.00 TACO DE PESCADO", "90.00"), Líneas(2))
            Assert.Equal(Línea("  3.00 AGUA FRESCA", "60.00"), Líneas(3))
            ' Seven spaces put the continuation under the description's column.
            Assert.Equal("       DE JAMAICA", Líneas(4))
            Assert.Equal(Línea("TOTAL", "150.00"), Líneas(5))
            Assert.Equal(Línea("EFECTIVO", "200.00"), Líneas(6))
            Assert.Equal(Línea("CAMBIO", "50.00"), Líneas(7))
        Finally
            IO.File.Delete(Archivo)
        End Try
    End Sub

    <Fact>
    Public Sub ElTicketSinLongitudEnLaDescripciónLaImprimeEnteraConElCambioDelPago()
        EmpresaDeTrabajo()
        Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "impresion-cambio-" & Guid.NewGuid.ToString("N") & ".txt")
        Dim Plantilla = String.Join(vbCrLf, {"CARACTERES POR RENGLÓN=40",
                                             "<DETALLE>",
                                             "{[DOCUMENTO_CANTIDAD_VENTA]|2|0|6}{[ARTICULO_DESCRIPCION]|0|7}",
                                             "</DETALLE>",
                                             "{CAMBIO}{[DOCUMENTO_CAMBIO]|2|28|12}"})
        Dim Documento = Ticket("16", Constantes.EstatusActivo, 150D, Efectivo:=200D, Cambio:=50D)
        Documento.Remisión.Renglones.Add(New ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Renglones.Registro With {.Cantidad = 3, .Descripción = "AGUA FRESCA" & vbCrLf & "DE JAMAICA", .Total = 150D})
        Try
            ImpresiónDirecta.ImprimeTicket(Nothing, Plantilla, "FILE:" & Archivo, Documento)

            Dim Líneas = IO.File.ReadAllLines(Archivo)
            ' The detail has no total field, so the row ends right after the description.
            Assert.Equal("  3.00 AGUA FRESCA", Líneas(0))
            Assert.Equal("       DE JAMAICA", Líneas(1))
            Assert.Equal(Línea("CAMBIO", "50.00"), Líneas(2))
        Finally
            IO.File.Delete(Archivo)
        End Try
    End Sub

    <Fact>
    Public Sub ElCorteSumaLosTicketsActivosLasFacturasYElEfectivo()
        EmpresaDeTrabajo()
        Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "impresion-corte-" & Guid.NewGuid.ToString("N") & ".txt")
        ' TICKETS and TICKETS CANCELADOS are repeated blocks; the lines after them are totals
        ' right-aligned in columns 28 to 39.
        Dim Plantilla = String.Join(vbCrLf, {"CARACTERES POR RENGLÓN=40",
                                             "{CORTE CAJA [DOCUMENTO_CAJA]}",
                                             "<TICKETS>",
                                             "{[DOCUMENTO_FOLIO_VENTA]}{[DOCUMENTO_TOTAL]|2|28|12}",
                                             "</TICKETS>",
                                             "<TICKETS CANCELADOS>",
                                             "{CANCELADO [DOCUMENTO_FOLIO_VENTA]}",
                                             "</TICKETS CANCELADOS>",
                                             "{TICKETS}{[DOCUMENTO_CANTIDAD_ACTIVA]|2|28|12}",
                                             "{VENTAS}{[DOCUMENTO_TOTAL_ACTIVA_TOTAL]|2|28|12}",
                                             "{EN EFECTIVO}{[DOCUMENTO_TOTAL_ACTIVA_PAGO_EFECTIVO]|2|28|12}",
                                             "{CON TARJETA}{[DOCUMENTO_TOTAL_ACTIVA_PAGO_TARJETA]|2|28|12}",
                                             "{FACTURADO}{[DOCUMENTO_TOTAL_FACTURADA_TOTAL]|2|28|12}",
                                             "{ENTRADAS}{[DOCUMENTO_CANTIDAD_TOTAL_INGRESOS_EFECTIVO]|2|28|12}",
                                             "{SALIDAS}{[DOCUMENTO_TOTAL_RETIROS_EFECTIVO]|2|28|12}",
                                             "{EFECTIVO NETO}{[DOCUMENTO_TOTAL_EFECTIVO]|2|28|12}"})
        ' Two active tickets, one invoiced and one cancelled; cash payments are 200 with 84 change
        ' on 21, and 100 and 50 on 23 and 24.
        Dim Tickets As New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos.Colección From {
            Ticket("21", Constantes.EstatusActivo, 116D, Efectivo:=200D, Cambio:=84D),
            Ticket("22", Constantes.EstatusActivo, 58D, Tarjeta:=58D),
            Ticket("23", Constantes.EstatusFacturado, 100D, Efectivo:=100D),
            Ticket("24", Constantes.EstatusCancelado, 50D, Efectivo:=50D)}
        ' Tipo 1 and Tipo 2 are expected below as ENTRADAS 500 and SALIDAS 120.
        Dim Efectivo As New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Efectivo.Colección From {
            New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Efectivo.Registro With {.Tipo = 1, .Total = 500D, .Caja = "C1"},
            New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Efectivo.Registro With {.Tipo = 2, .Total = 120D, .Caja = "C1"}}
        Try
            ' The sales Documentos collection is empty, so FACTURADO can only come from ticket 23.
            ImpresiónDirecta.ImprimeCorte(Nothing, Plantilla, "FILE:" & Archivo, Date.Today, Tickets, New ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Colección, Efectivo, "C1")

            Dim Líneas = IO.File.ReadAllLines(Archivo)
            Assert.Equal("CORTE CAJA C1", Líneas(0))
            ' Only active tickets 21 and 22 are listed; invoiced 23 appears in neither block, and
            ' cancelled 24 only in its own.
            Assert.Equal(Línea("21", "116.00"), Líneas(1))
            Assert.Equal(Línea("22", "58.00"), Líneas(2))
            Assert.Equal("CANCELADO 24", Líneas(3))
            ' TICKETS counts the two active tickets, and VENTAS is 116 + 58 = 174.
            Assert.Equal(Línea("TICKETS", "2.00"), Líneas(4))
            Assert.Equal(Línea("VENTAS", "174.00"), Líneas(5))
            ' Cash for ticket 21 is 200 paid minus 84 change = 116; ticket 22 is paid only by
            ' card.
            Assert.Equal(Línea("EN EFECTIVO", "116.00"), Líneas(6))
            Assert.Equal(Línea("CON TARJETA", "58.00"), Líneas(7))
            ' The invoiced ticket's 100 is reported apart from the active sales.
            Assert.Equal(Línea("FACTURADO", "100.00"), Líneas(8))
            Assert.Equal(Línea("ENTRADAS", "500.00"), Líneas(9))
            Assert.Equal(Línea("SALIDAS", "120.00"), Líneas(10))
            ' 380 equals the 500 entered minus the 120 withdrawn.
            Assert.Equal(Línea("EFECTIVO NETO", "380.00"), Líneas(11))
        Finally
            IO.File.Delete(Archivo)
        End Try
    End Sub

    <Fact>
    Public Sub LosParámetrosDeRestaurantesSeGuardanDesdeSuPantalla()
        ' Saved so Finally can put rcp_cfg_pre back for other tests.
        Dim Antes = Valor("SELECT rcp_cfg_pre FROM rescfgpar")
        Dim Plantilla = "{COCINA}" & vbCrLf & "{[DOCUMENTO_NOMBRE_TICKET]}"
        ' Como EjecutaAplicación("RESCFGPAR"): el formulario que nombra Aplicaciones, su clave y la acción de edición.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Restaurantes.Configuración.Parámetros With {
            .HelpId = "RESCFGPAR", .ClaveAutorizada = "RESCFGPAR", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Edit}
        Try
            ' Show is modeless, so the test keeps running while the screen loads.
            Pantalla.Show()
            Dim Texto = DirectCast(Pantalla.Controls.Find("ctrConfiguraciónPreparación", True).Single(), Object)
            Dim Puerto = DirectCast(Pantalla.Controls.Find("ctrPuertoServidor", True).Single(), Object)
            ' Fields are filled only after the form reports Edit mode.
            Esperar(Function() Pantalla.FormularioAcción = ZenriTor.Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Edit)
            Assert.True(Texto.Enabled)

            Texto.Text = Plantilla
            Puerto.Value = 5123
            DirectCast(Pantalla.Controls.Find("ctrGuardar", True).Single(), Object).PerformClick()
            ' Saving either disposes or hides the screen; the test waits for whichever comes
            ' first.
            Esperar(Function() Pantalla.IsDisposed OrElse Not Pantalla.Visible)

            Assert.Equal(Plantilla, CStr(Valor("SELECT rcp_cfg_pre FROM rescfgpar")))
            ' The screen is expected to store 1 in rcp_cfg_srv_tip along with the template.
            Assert.Equal(1, CInt(Valor("SELECT rcp_cfg_srv_tip FROM rescfgpar")))
            ' El puerto queda donde RestauranteServidor lo lee al iniciar.
            Assert.Equal(5123, CInt(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & Directorio, ZenriTor.JALRINIX.Database.Módulos.Restaurantes.VariablesLocales.Root.Port, 0)))
        Finally
            Valor("UPDATE rescfgpar SET rcp_cfg_pre=@p0", Antes)
            ' Disposed here because a modeless screen may still be open when an assertion fails.
            Pantalla.Dispose()
        End Try
    End Sub

    ''' <summary>La configuración del programa (su .config) en lugar de la del ejecutor de pruebas.</summary>
    Private Class ConfiguraciónDelPrograma
        Implements Configuration.Internal.IInternalConfigSystem
        ''' <summary>
        ''' Loaded program configuration that answers every section lookup while this system is
        ''' installed.
        ''' </summary>
        Private ReadOnly Archivo As Configuration.Configuration
        Public Sub New(Archivo As Configuration.Configuration)
            Me.Archivo = Archivo
        End Sub
        Public Function GetSection(configKey As String) As Object Implements Configuration.Internal.IInternalConfigSystem.GetSection
            ' Each section request goes straight to the program's .config instead of the test
            ' runner's.
            Return Archivo.GetSection(configKey)
        End Function
        ''' <summary>
        ''' Refresh requests are ignored.
        ''' </summary>
        Public Sub RefreshConfig(sectionName As String) Implements Configuration.Internal.IInternalConfigSystem.RefreshConfig
        End Sub
        Public ReadOnly Property SupportsUserConfig As Boolean Implements Configuration.Internal.IInternalConfigSystem.SupportsUserConfig
            Get
                ' No per-user configuration is offered.
                Return False
            End Get
        End Property
    End Class

End Class
