Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports Comunes = ZenriTor.JALRINIX.Database.Módulos.Comunes

''' <summary>
''' Herramientas: reportes gerenciales (TOOLGERREP) sobre la base sembrada por sql/crear-base.sh,
''' con el estado global que llenaría el arranque tras la licencia (el de ReportesTests).
''' </summary>
Public Class HerramientasTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        Ejecutar("DELETE FROM reportes WHERE rep_nom LIKE 'T7HER%'")
        Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T7H%'")
        ReportesTests.EstadoDelArranque()
        ' La licencia con los especiales de las herramientas (gerenciales y dashboards).
        VariablesGlobales.EstructuraGlobal.Licencia.Especiales = Constantes.LicenciaEspeciales_Gerenciales & "," & Constantes.LicenciaEspeciales_Dashboard
    End Sub

    ''' <summary>
    ''' Un reporte gerencial personalizable (tipo 99) con su SQL sobre los clientes: la entrada TOOLGERREP lo lista
    ''' entre los de su sección, se elige, su filtro (SQL personalizado) se acepta y el visor muestra los clientes de la prueba.
    ''' </summary>
    <Fact>
    Public Sub ElReporteGerencialSeEligeDeSuListaYMuestraLosClientes()
        Ejecutar("INSERT INTO vencli (vcli_cod, vcli_nom_fis) VALUES ('T7H1','CLIENTE GERENCIAL UNO'),('T7H2','CLIENTE GERENCIAL DOS')")
        Dim Reporte As New Comunes.Reportes.Registro With {.Módulo = Constantes.MóduloGerenciales, .Tipo = 99, .Nombre = "T7HER GERENCIAL",
            .Descripción = "Clientes", .Reporte = New Stimulsoft.Report.StiReport().SaveToString,
            .SQLPersonalizado = "SELECT vcli_nom_fis AS Nombre FROM vencli WHERE vcli_cod LIKE 'T7H%' ORDER BY vcli_cod"}
        Assert.Equal(1, Reporte.AddRecord())
        Dim Avisos As New List(Of String), EnLista As New List(Of String), Vistos As New List(Of List(Of String))
        ReportesTests.ConVentanas(Sub() Aplicaciones.EjecutaAplicación("TOOLGERREP"), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(ZenriTor.JALRINIX.Formularios.Reportes.Seleccionar), Sub(V)
                Dim Listado = CType(V.Controls.Find("ctrListado", True).First(), DevComponents.AdvTree.AdvTree)
                Esperar(Function() Listado.Nodes.Count > 0)
                EnLista.AddRange(Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Select(Function(n) n.Text))
                Listado.SelectedNode = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).First(Function(n) n.Text = Reporte.Nombre)
                CType(V.Controls.Find("ctrAceptar", True).First(), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() Vistos.Count > 0)
            End Sub},
            {GetType(ZenriTor.JALRINIX.Filtros.Personalizados.SQLPersonalizado), Sub(V) CType(V.Controls.Find("ctrAceptar", True).First(), DevComponents.DotNetBar.ButtonX).PerformClick()},
            {GetType(ZenriTor.JALRINIX.Formularios.Reportes.Visualizador), Sub(V) Vistos.Add(ReportesTests.RenglonesDelVisor(V))}})
        Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T7H%'")
        Assert.Contains(Reporte.Nombre, EnLista)
        Assert.Equal({"CLIENTE GERENCIAL UNO", "CLIENTE GERENCIAL DOS"}, Vistos.Single().ToArray)
        Assert.Empty(Avisos)
    End Sub

    ''' <summary>
    ''' Un dashboard (reporte del módulo DASHBOARDS) en el panel de tableros de la ventana principal: TOOLDASH (la acción de
    ''' su entrada) muestra el panel y el botón de tableros lo llena (LlenaConjuntoDashboard); para ADMIN, sin letras que
    ''' le nieguen TOOLDASH, "+" lo crea (Configurar → Diseñador con la captura de su SQL), su nombre lo abre (filtro de SQL
    ''' personalizado → visor del tablero, con los renglones del último día del rango), "..." lo edita (Configurar) y "x" lo
    ''' elimina tras confirmar. La ventana principal se muestra sin su carga (el arranque, que ya corrió).
    ''' </summary>
    <Fact>
    Public Sub UnDashboardSeCreaSeAbreSeEditaYSeElimina()
        Ejecutar("DELETE FROM pvtaefe WHERE pvefe_caj='T7HER'")
        Ejecutar("INSERT INTO pvtaefe (pvefe_suc,pvefe_caj,pvefe_tip,pvefe_fch,pvefe_com,pvefe_tot) VALUES ('01','T7HER',1,'2024-05-05 10:00:00','ENTRADA DE MAYO',1),('01','T7HER',1,'2024-12-31 18:00:00','ENTRADA DEL ULTIMO DIA',2),('01','T7HER',1,'2025-01-01 09:00:00','ENTRADA FUERA',3)")
        Dim Avisos As New List(Of String)
        Using Ventana As New ZenriTor.JALRINIX.Formularios.Principal
            ' El arranque (la carga con la pantalla de inicio y la licencia) ya corrió: la ventana se muestra sin él.
            Dim Carga = [Delegate].CreateDelegate(GetType(EventHandler), Ventana, "Principal_Load")
            GetType(Form).GetEvent("Load").RemoveEventHandler(Ventana, Carga)
            Ventana.Show()
            Dim Panel As ZenriTor.Core.Forms.Controles.Dashboard = Campo(Ventana, "baseDatos")
            Aplicaciones.EjecutaAplicación("TOOLDASH", "", Ventana)
            Assert.True(Panel.Visible)
            Campo(Ventana, "btnMuestraDashboards").PerformClick()
            Dim Item = Function(Texto As String) Panel.Items.FirstOrDefault(Function(i) i.Texto = Texto)
            Dim Botón = Function(Texto As String, Símbolo As String) Item(Texto).Controls.OfType(Of Button).Single(Function(b) b.Text = Símbolo)
            Assert.NotNull(Item("Dashboard"))

            ' Crear: "+" de la clasificación.
            ReportesTests.ConVentanas(Sub() Botón("Dashboard", "+").PerformClick(), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(ZenriTor.JALRINIX.Formularios.Reportes.Configurar), Sub(V)
                    Esperar(Function() CType(Control(V, "ctrNombre"), Control).Enabled)
                    CType(Control(V, "ctrNombre"), Control).Text = "T7HER TABLERO"
                    CType(Control(V, "ctrDescripción"), Control).Text = "Clientes del tablero"
                    Dim Tipo = CType(Control(V, "ctrTipo"), ComboBox)
                    Tipo.SelectedItem = Tipo.Items.Cast(Of Object).Single(Function(i) i.Text = "PERSONALIZABLE")
                    CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                End Sub},
                {GetType(ZenriTor.JALRINIX.Formularios.Reportes.Diseñador), Sub(V)
                    CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                End Sub},
                {GetType(ZenriTor.JALRINIX.Formularios.Especiales.Comentarios), Sub(V)
                    CType(Control(V, "ctrComentarios"), Control).Focus()
                    CType(Control(V, "ctrComentarios"), Control).Text = "SELECT pvefe_com AS Comentario FROM pvtaefe WHERE pvefe_caj='T7HER' AND pvefe_fch BETWEEN '{FECHA_INICIAL}' AND '{FECHA_FINAL}' ORDER BY pvefe_fch"
                    CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                End Sub}})
            Assert.NotNull(Item("T7HER TABLERO"))
            Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM reportes WHERE rep_nom='T7HER TABLERO' AND rep_mod=@p0 AND rep_tip=99 AND rep_sql_per LIKE 'SELECT pvefe_com%'", Constantes.MóduloDashboards)))

            ' Abrir: clic en su nombre; el filtro de SQL personalizado pide las fechas y el visor del tablero se muestra.
            Dim Nombre = Item("T7HER TABLERO").Controls.OfType(Of Label).Single()
            ReportesTests.ConVentanas(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Nombre, {EventArgs.Empty}), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(ZenriTor.JALRINIX.Filtros.Personalizados.SQLPersonalizado), Sub(V)
                    CType(Control(V, "ctrDelFecha"), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 1, 1)
                    CType(Control(V, "ctrAlFecha"), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 12, 31)
                    CType(Control(V, "ctrAceptar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                End Sub}})
            Assert.Same(Item("T7HER TABLERO"), Panel.Seleccionado)
            Dim Visor = Descendientes(Panel).OfType(Of Stimulsoft.Dashboard.Viewer.StiDashboardViewerControl).Single()
            Dim Rejilla = Descendientes(Visor).OfType(Of DataGridView).Single()
            Esperar(Function() Rejilla.Rows.Count > 0)
            Assert.Equal({"ENTRADA DE MAYO", "ENTRADA DEL ULTIMO DIA"}, Rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray)

            ' Editar: "..." abre su configuración y el diseñador (con la captura de su SQL, que se deja); el nombre nuevo queda en la lista.
            ReportesTests.ConVentanas(Sub() Botón("T7HER TABLERO", "...").PerformClick(), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(ZenriTor.JALRINIX.Formularios.Reportes.Configurar), Sub(V)
                    Esperar(Function() CType(Control(V, "ctrNombre"), Control).Enabled)
                    CType(Control(V, "ctrNombre"), Control).Text = "T7HER TABLERO B"
                    CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                End Sub},
                {GetType(ZenriTor.JALRINIX.Formularios.Especiales.Comentarios), Sub(V) CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()},
                {GetType(ZenriTor.JALRINIX.Formularios.Reportes.Diseñador), Sub(V)
                    CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                End Sub}})
            Assert.NotNull(Item("T7HER TABLERO B"))
            Assert.Null(Item("T7HER TABLERO"))

            ' Eliminar: "x" y la confirmación.
            ReportesTests.ConVentanas(Sub() Botón("T7HER TABLERO B", "x").PerformClick(), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(ZenriTor.Core.Forms.Templates.MessageForm), Sub(V) V.Controls.Find("ctrBotón1", True).OfType(Of Button)().Concat(V.Controls.Find("ctrBotón2", True).OfType(Of Button)()) _
                    .First(Function(B) B.Visible AndAlso B.DialogResult = DialogResult.Yes).PerformClick()}})
            Assert.Null(Item("T7HER TABLERO B"))
            Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM reportes WHERE rep_nom LIKE 'T7HER TABLERO%'")))
            Assert.Empty(Avisos)
        End Using
        Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T7H%'")
    End Sub

    ''' <summary>
    ''' WhatsApp a un solo cliente: el envío masivo (TOOLWHATSAPPMASIVO) filtrado por el día en que se registró sólo él lo
    ''' manda por stubs/WhatsAppServer (una copia propia en un puerto libre, instancia 67890 de dispositivos.txt), y la
    ''' configuración (TOOLWHATSAPPCFG) muestra, con "Mostrar enviados", el mensaje con su teléfono, su texto y su estatus.
    ''' Las dos ventanas se abren por su entrada del menú (EjecutaAplicación, modales).
    ''' </summary>
    <Fact>
    Public Sub UnMensajeAUnClienteSeEnvíaYSuEstatusSeMuestra()
        Using Servidor = ServidorWhatsApp()
            Ejecutar("DELETE FROM mensajes WHERE men_nom = 'T7HER UNO'")
            Ejecutar("INSERT INTO mensajes (men_nom, men_con) VALUES ('T7HER UNO', 'Hola [DOCUMENTO_CLIENTE_RAZON_SOCIAL]')")
            Ejecutar("INSERT INTO vencli (vcli_cod, vcli_nom_fis, vcli_tel1, vcli_fch_reg) VALUES ('T7H4', 'CLIENTE WHATSAPP', '5216120007104', '2001-02-03 10:00:00')")
            With VariablesGlobales.EstructuraGlobal.Licencia
                .WhatsAppInstancia = "67890"
                .WhatsAppToken = "token-sucursal"
                .Especiales &= "," & Constantes.LicenciaEspeciales_WhatsApp
            End With
            Dim Avisos As New List(Of String), Progreso As Integer = 0, Enviados As Integer = 0, Renglones As New List(Of String)
            ReportesTests.ConVentanas(Sub() Aplicaciones.EjecutaAplicación("TOOLWHATSAPPMASIVO"), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(ZenriTor.JALRINIX.Formularios.Herramientas.WhatsAppMasivo), Sub(V)
                    Dim Masivo = CType(V, ZenriTor.JALRINIX.Formularios.Herramientas.WhatsAppMasivo)
                    Dim Lista = Campo(Masivo, "ctrMensajes"), Siguiente = Campo(Masivo, "ctrSiguiente")
                    For i = 0 To Lista.Items.Count - 1
                        If Lista.Items(i).Nombre = "T7HER UNO" Then Lista.SelectedIndex = i
                    Next
                    Campo(Masivo, "ctrFiltro").SelectedIndex = 1
                    Campo(Masivo, "ctrDelFecha").Value = New Date(2001, 2, 3)
                    Campo(Masivo, "ctrAlFecha").Value = New Date(2001, 2, 3)
                    Siguiente.PerformClick()
                    Siguiente.PerformClick() ' el mensaje de prueba al propio dispositivo
                    Esperar(Function() Masivo.ProgresoActual = 3)
                    Siguiente.PerformClick()
                    Esperar(Function() Masivo.ProgresoActual = 4)
                    Progreso = Masivo.ProgresoActual
                End Sub}})
            Assert.Equal(4, Progreso)
            ReportesTests.ConVentanas(Sub() Aplicaciones.EjecutaAplicación("TOOLWHATSAPPCFG"), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(ZenriTor.JALRINIX.Formularios.WhatsApp.Utilerías), Sub(V)
                    Dim Configuración = Campo(V, "ctrWhatsAppConfiguración")
                    Esperar(Function() Campo(Configuración, "ctrEnviarPrueba").Enabled)
                    Enviados = CInt(Campo(Configuración, "ctrTotalEnviados").Text)
                    Campo(Configuración, "ctrMostrarEnviados").PerformClick()
                    Dim Listado = CType(Campo(Configuración, "ctrListadoMensajes"), DevComponents.AdvTree.AdvTree)
                    Esperar(Function() Listado.Nodes.Count = 2)
                    Renglones.AddRange(Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Select(Function(n) String.Join("|", n.Cells.Cast(Of DevComponents.AdvTree.Cell).Take(3).Select(Function(c) c.Text))))
                End Sub}})
            Ejecutar("DELETE FROM mensajes WHERE men_nom = 'T7HER UNO'")
            Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T7H%'")
            Assert.Equal(2, Enviados) ' la prueba y el del cliente
            Assert.Contains("5216120007104|Hola CLIENTE WHATSAPP|sent", Renglones)
            Assert.Empty(Avisos)
        End Using
    End Sub

    ''' <summary>
    ''' Regla de las variables de una plantilla llenadas con un registro (Templates.Replace, el que usan el envío masivo y los
    ''' avisos): la plantilla de un pago de bancos toma folio (cada vez que aparece), importe, importe en letra, beneficiario y
    ''' concepto del documento y la razón social de la empresa de trabajo; una variable de otra plantilla queda como está.
    ''' </summary>
    <Fact>
    Public Sub LasVariablesDeLaPlantillaDePagoSeLlenanConElDocumento()
        Dim Pago As New ZenriTor.JALRINIX.Database.Módulos.Bancos.Documentos.Registro With {.Folio = "T7-15", .Beneficiario = "PROVEEDOR T7",
            .Importe = 1234.5D, .Concepto = "FACTURA 88", .Fecha = New Date(2026, 3, 4)}
        Dim Texto = Constantes.EmpresaRazonSocial & " paga " & Constantes.DocumentoImporte & " (" & Constantes.DocumentoImporteEnLetra & ") a " &
                    Constantes.DocumentoBeneficiario & " por " & Constantes.DocumentoConcepto & ", folio " & Constantes.DocumentoNo & "; folio " &
                    Constantes.DocumentoNo & " " & Constantes.DocumentoClienteRazonSocial
        Dim Resultado = Templates.Replace(Texto, Enumeraciones.TipoPlantillasEnum.AlGenerarPago, Pago)
        Assert.Equal(VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal & " paga " & FormatNumber(1234.5D) & " (", Resultado.Substring(0, Resultado.IndexOf("(") + 1))
        Assert.EndsWith(") a PROVEEDOR T7 por FACTURA 88, folio T7-15; folio T7-15 " & Constantes.DocumentoClienteRazonSocial, Resultado)
        Assert.Contains("(UN MIL DOSCIENTOS TREINTA Y CUATRO PESOS CON CINCUENTA/100)", Resultado)
    End Sub

    ''' <summary>
    ''' El filtro del auxiliar de artículos (reporte gerencial tipo Inventarios_Auxiliar_De_Artículos, REPFILTRO) se abre al
    ''' generar su reporte y sólo deja aceptar con la clave de un artículo escrita.
    ''' </summary>
    <Fact>
    Public Sub ElFiltroDelAuxiliarDeArtículosSeAbrePorSuReporteYPideElArtículo()
        Dim Reporte As New Comunes.Reportes.Registro With {.Módulo = Constantes.MóduloGerenciales, .Nombre = "T7HER AUXILIAR", .Descripción = "Auxiliar",
            .Tipo = Enumeraciones.TipoReportesYConsultasGerencialesEnum.Inventarios_Auxiliar_De_Artículos, .Reporte = New Stimulsoft.Report.StiReport().SaveToString}
        Assert.Equal(1, Reporte.AddRecord())
        Dim Avisos As New List(Of String), Aceptable As New List(Of Boolean)
        ReportesTests.ConVentanas(Sub() Reportes.IniciaReporte(Reporte.Código), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(ZenriTor.JALRINIX.Filtros.Gerenciales.Inventarios.Auxiliar), Sub(V)
                Dim Aceptar = CType(Control(V, "ctrAceptar"), Control)
                Aceptable.Add(Aceptar.Enabled)
                CType(Control(V, "ctrDelRegistro"), Control).Text = "T7ART"
                Aceptable.Add(Aceptar.Enabled)
            End Sub}})
        Assert.Equal({False, True}, Aceptable.ToArray)
        Assert.Empty(Avisos)
    End Sub

    ' Una copia de stubs/WhatsAppServer en un puerto libre (como ServiciosTests de Core.Tests); ZenriTor.Core apunta a ella.
    Private Shared Function ServidorWhatsApp(<Runtime.CompilerServices.CallerFilePath> Optional Fuente As String = "") As IDisposable
        Dim Exe = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(Fuente), "..", "..", "stubs", "WhatsAppServer", "bin", "Debug", "WhatsAppServer.exe"))
        Dim Libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Libre.Start()
        Dim Url = "http://127.0.0.1:" & CType(Libre.LocalEndpoint, Net.IPEndPoint).Port & "/"
        Libre.Stop()
        Dim Proceso = Process.Start(ConElRunner(New ProcessStartInfo("mono", """" & Exe & """ " & Url) With {.UseShellExecute = False, .RedirectStandardOutput = True}))
        Do
            Dim Línea = Proceso.StandardOutput.ReadLine()
            If Línea Is Nothing Then Throw New InvalidOperationException("WhatsAppServer no arrancó")
            If Línea.Contains(Url) Then Exit Do
        Loop
        Dim Ajustes = CType(GetType(ZenriTor.Core.Funciones.WhatsApp).Assembly.GetType("ZenriTor.Core.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        Dim Anterior = Ajustes("WhatsAppService")
        Ajustes("WhatsAppService") = Url & "instance"
        Return New Terminar(Sub()
                                Ajustes("WhatsAppService") = Anterior
                                If Not Proceso.HasExited Then Proceso.Kill()
                                Proceso.Dispose()
                            End Sub)
    End Function

    Private NotInheritable Class Terminar
        Implements IDisposable
        Private ReadOnly Acción As Action
        Public Sub New(Acción As Action)
            Me.Acción = Acción
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Acción()
        End Sub
    End Class

    Private Shared Iterator Function Descendientes(Raíz As Control) As IEnumerable(Of Control)
        For Each Hijo As Control In Raíz.Controls
            Yield Hijo
            For Each Nieto In Descendientes(Hijo)
                Yield Nieto
            Next
        Next
    End Function

End Class
