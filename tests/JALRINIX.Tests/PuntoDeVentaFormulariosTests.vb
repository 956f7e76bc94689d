Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Pantallas de Punto de venta por su propio código, bajo Xvfb, sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que llenaría el arranque tras la
''' licencia (conexión, sucursal y usuario de trabajo).
''' </summary>
Public Class PuntoDeVentaFormulariosTests

    ''' <summary>
    ''' This caja code is separate from the one in PuntoDeVentaDocumentosTests, so each class
    ''' deletes only its own rows.
    ''' </summary>
    Private Const Caja As String = "T14F"

    ''' <summary>
    ''' Unlike the Proveedores tests, this constructor also sets a blank empresa and a new
    ''' DatosLicencia, so forms that read them find an object rather than Nothing.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia
    End Sub

    ''' <summary>
    ''' Show opens the form modeless, so the test keeps control. It waits until the cash control has
    ''' a handle, and DoEvents lets the load finish before values are set.
    ''' </summary>
    Private Shared Function AbrirPago(Total As Double) As ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Pago
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Pago With {.TotalVenta = Total}
        Pantalla.Show()
        Esperar(Function() Control(Pantalla, "ctrEfectivo").IsHandleCreated)
        Application.DoEvents()
        Return Pantalla
    End Function

    <Fact>
    Public Sub ElPagoEnEfectivoDevuelveElCambioDeLoQueExcedeAlTotal()
        Dim Pantalla = AbrirPago(100)
        Try
            ' 150 against a total of 100 exceeds it by 50, so the message reads "Cambio" and the
            ' change shows 50.
            Control(Pantalla, "ctrEfectivo").Value = 150.0
            Assert.Equal("Cambio", Control(Pantalla, "ctrMensaje").Text)
            Assert.Equal(50.0, CDbl(Control(Pantalla, "ctrCambio").Value))

            Control(Pantalla, "ctrAceptar").PerformClick()
            ' Aceptar closes with Yes, and the form exposes the amounts handed over and returned.
            Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            Assert.Equal(150.0, Pantalla.PagoEfectivo)
            Assert.Equal(50.0, Pantalla.PagoCambio)
        Finally
            ' The form was shown modeless and is never closed, so it is disposed here even when an
            ' assertion fails.
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ElPagoCortoPideComplementarYSinEfectivoNoSeAceptaMásQueElTotal()
        Dim Pantalla = AbrirPago(100)
        Try
            ' 60 against 100 falls short by 40. The message reads "Complementar", and ctrCambio
            ' shows the missing 40.
            Control(Pantalla, "ctrEfectivo").Value = 60.0
            Assert.Equal("Complementar", Control(Pantalla, "ctrMensaje").Text)
            Assert.Equal(40.0, CDbl(Control(Pantalla, "ctrCambio").Value))

            ' Tarjeta y débito juntos pasan del total: Aceptar se apaga (sólo el efectivo da cambio).
            Control(Pantalla, "ctrTarjeta").Value = 80.0
            Control(Pantalla, "ctrDébito").Value = 30.0
            Assert.False(Control(Pantalla, "ctrAceptar").Enabled)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ' Registra un movimiento de efectivo como el cajero: importe y concepto tecleados, Guardar.
    ' Con impresora, el comprobante sale con la plantilla dada (impresora de texto de 006: "FILE:ruta").
    Private Shared Sub RegistrarEfectivo(Tipo As Enumeraciones.TipoMovimientosEnum, Importe As Double, Concepto As String,
                                         Optional Impresora As String = "", Optional Plantilla As String = "")
        ' The leading-underscore members are assigned directly in the initializer. An empty
        ' Impresora prints nothing.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Efectivo With {._Tipo = Tipo, ._Caja = Caja, .ClaveAutorizada = "PVTAEFE",
            ._ImpresoraTickets = Impresora, ._ConfiguraciónReporte = Plantilla}
        Try
            Pantalla.Show()
            Dim ImporteCtl = Control(Pantalla, "ctrImporte"), ConceptoCtl = Control(Pantalla, "ctrConcepto"), Guardar = Control(Pantalla, "ctrGuardar")
            Esperar(Function() ImporteCtl.Enabled)
            ' Each control gets focus before its value is set, as it would when the cashier moves
            ' through the fields.
            ImporteCtl.Focus()
            ImporteCtl.Value = Importe
            ConceptoCtl.Focus()
            ConceptoCtl.Text = Concepto
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            ' Guardar is expected to end with DialogResult OK once the row is written.
            Esperar(Function() Pantalla.DialogResult = DialogResult.OK)
            Assert.Equal(DialogResult.OK, Pantalla.DialogResult)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LaEntradaYLaSalidaDeEfectivoSeRegistranDesdeSuPantalla()
        ' Rows from earlier runs are removed first, so each later SELECT finds only this run's
        ' movement.
        Ejecutar("DELETE FROM pvtaefe WHERE pvefe_caj=@p0", Caja)
        ' A unique temporary file gets the receipt through the "FILE:" printer.
        Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "pvtaefe-" & Guid.NewGuid.ToString("N") & ".txt")
        Try
            ' Per the assertions that follow, the template yields "ENTRADA " plus the caja on the
            ' first line. The second line holds the comment, padding spaces and the total with two
            ' decimals.
            RegistrarEfectivo(Enumeraciones.TipoMovimientosEnum.SumarAlSaldo, 500, "FONDO DE CAJA", "FILE:" & Archivo,
                              "CARACTERES POR RENGLÓN=40" & vbCrLf & "{ENTRADA [EFECTIVO_CAJA]}" & vbCrLf & "{[EFECTIVO_COMENTARIO]}{[EFECTIVO_TOTAL]|2|28|12}")
            Dim Líneas = IO.File.ReadAllLines(Archivo)
            Assert.Equal("ENTRADA " & Caja, Líneas(0))
            Assert.Matches("^FONDO DE CAJA +500\.00$", Líneas(1))
        Finally
            ' The temporary file is removed even if reading or asserting fails.
            IO.File.Delete(Archivo)
        End Try
        ' The outflow is registered without a printer.
        RegistrarEfectivo(Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo, 120.5, "PAGO DE FLETE")

        ' The enum is passed as a Short holding its numeric value, compared against pvefe_tip.
        Assert.Equal(500D, CDec(Ejecutar("SELECT pvefe_tot FROM pvtaefe WHERE pvefe_caj=@p0 AND pvefe_tip=@p1 AND pvefe_suc='01'", Caja, CShort(Enumeraciones.TipoMovimientosEnum.SumarAlSaldo))))
        ' Matching on pvefe_tot=120.5 as well picks out this outflow.
        Assert.Equal("PAGO DE FLETE", Ejecutar("SELECT pvefe_com FROM pvtaefe WHERE pvefe_caj=@p0 AND pvefe_tip=@p1 AND pvefe_tot=120.5", Caja, CShort(Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo)))
        Ejecutar("DELETE FROM pvtaefe WHERE pvefe_caj=@p0", Caja)
    End Sub

    <Fact>
    Public Sub ElNombreDelTicketEscritoSeDevuelveAlGuardar()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.PuntoDeVenta.NombreTicket With {.Caja = Caja}
        Try
            Pantalla.Show()
            Dim Nombre = Control(Pantalla, "ctrNombre")
            Esperar(Function() Nombre.IsHandleCreated)
            Application.DoEvents()
            ' Como al teclear: el texto cambia marcado como modificado por el usuario.
            Nombre.Modified = True
            Nombre.SelectAll()
            ' Replacing the selection after SelectAll swaps the whole text, as typing over
            ' selected text would.
            Nombre.SelectedText = "MESA 7"
            Assert.True(Control(Pantalla, "ctrGuardar").Enabled)

            Control(Pantalla, "ctrGuardar").PerformClick()
            ' Guardar closes with Yes and returns the typed name in Referencia.
            Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            Assert.Equal("MESA 7", Pantalla.Referencia)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ' Con un nombre escrito, F6 abre la lista de tickets en espera de la caja; cancelarla no guarda el nombre escrito.
    <Fact>
    Public Sub CancelarLaListaDeTicketsNoGuardaElNombreEscrito()
        Ejecutar("DELETE FROM pvtatem WHERE pvtem_caj=@p0", Caja)
        ' One ticket on hold for the caja gives the F6 list something to show.
        Ejecutar("INSERT INTO pvtatem (pvtem_suc, pvtem_caj, pvtem_nom, pvtem_inf) VALUES ('01', @p0, 'MESA 1', '')", Caja)
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.PuntoDeVenta.NombreTicket With {.Caja = Caja}
        Try
            Pantalla.Show()
            Dim Nombre = Control(Pantalla, "ctrNombre")
            ' The form shows the box's custom button only once it is ready, so the test waits for
            ' that before typing.
            Esperar(Function() Nombre.ButtonCustom.Visible)
            Nombre.Modified = True
            Nombre.SelectAll()
            Nombre.SelectedText = "MESA 9"
            Using Reloj As New Timer With {.Interval = 100}
                AddHandler Reloj.Tick, Sub()
                                           Dim Lista = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.PuntoDeVenta.SeleccionarTicket).FirstOrDefault(Function(V) V.Visible)
                                           ' The timer stops before clicking, so the list is
                                           ' cancelled only once.
                                           If Lista IsNot Nothing Then Reloj.Stop() : Control(Lista, "ctrCancelar").PerformClick()
                                       End Sub
                Reloj.Start()
                ' The timer keeps running during this call and cancels the list when it appears.
                Menú.Tecla(Pantalla, Nombre, Keys.F6)
            End Using
            Assert.NotEqual(DialogResult.Yes, Pantalla.DialogResult)
            ' Referencia stays Nothing, so the name typed before F6 was not returned.
            Assert.Null(Pantalla.Referencia)
        Finally
            Pantalla.Dispose()
            ' The held ticket is removed even when an assertion fails.
            Ejecutar("DELETE FROM pvtatem WHERE pvtem_caj=@p0", Caja)
        End Try
    End Sub

    <Fact(Skip:="Texto oculto: ReimpresiónCorte arma el filtro de los tickets y del efectivo del corte con My.Resources.ag.ept/wch_/tpa/elf/ihma/cck/gjv y vzm/qhgf/piha/oaim/nthl (a.ag), que no se decodifican: las consultas no son SQL y el corte no se puede reimprimir.")>
    Public Sub LaReimpresiónDelCorteLeeLosTicketsYElEfectivoDelDía()
        Dim Parámetros As New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro With {.ConfiguraciónCorte = "{[FECHA]}"}
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.PuntoDeVenta.ReimpresiónCorte With {
            .Referencias = New Aplicaciones.Referencias With {.Objeto = Parámetros}}
        Try
            Pantalla.Show()
            ' Leído el corte (y mandado a imprimir), la pantalla queda lista para otra fecha.
            Esperar(Function() Pantalla.FormularioAcción = ZenriTor.Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Editando)
            Assert.Equal(ZenriTor.Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Editando, Pantalla.FormularioAcción)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact(Skip:="Texto oculto: ReimpresiónTickets (Facturar.vb, PVTAREITIC) busca los tickets del día con un filtro hecho de My.Resources.ag.ift/mhp/lto/ltp/hul/ltq y lee la impresora de valores de registro ag.hgb/jcf (a.ag), que no se decodifican: la consulta no es SQL y no lista ningún ticket que reimprimir.")>
    Public Sub LaReimpresiónDeTicketsListaLosTicketsDelDía()
        Dim Parámetros As New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro With {.ConfiguraciónTicket = "{[DOCUMENTO_TOTAL]}"}
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.PuntoDeVenta.ReimpresiónTickets With {
            .Referencias = New Aplicaciones.Referencias With {.Objeto = Parámetros}, .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Consultar}
        Try
            Pantalla.Show()
            Dim Listado = Control(Pantalla, "ctrListado")
            Esperar(Function() Listado.Nodes.Count > 0)
            Assert.True(Listado.Nodes.Count > 0)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Parámetros del punto de venta (PVTACFGPAR), abierto como su entrada del menú (EjecutaAplicación, modal, Update):
    ''' la pantalla muestra lo que guarda pvtacfgpar y, en edición, graba el artículo de facturación y "uno por omisión" cambiados.
    ''' </summary>
    <Fact>
    Public Sub LosParámetrosDelPuntoDeVentaSeGuardanDesdeSuPantalla()
        ' The menu entry is opened by code, so the application list and the root namespace must be
        ' set as in the Proveedores tests.
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        ' Ticks Mod 100000000 makes up to eight digits, giving an article code that differs
        ' between runs.
        Dim Artículo = "PV" & (Date.Now.Ticks Mod 100000000).ToString
        ' The UPDATE has no WHERE, so every row of pvtacfgpar gets 'ANTES' and 1, the known values
        ' the form must show.
        Ejecutar("UPDATE pvtacfgpar SET pvcp_fac_art='ANTES', pvcp_uno_def=1")
        ' Límite lets the handler close the form after 20 seconds, so the test cannot hang if the
        ' form never becomes ready.
        Dim Leído As String = Nothing, UnoLeído As Boolean, Límite = Date.Now.AddSeconds(20)
        Using Reloj As New Timer With {.Interval = 100}
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Configuración.Parámetros).FirstOrDefault()
                                       ' The handler does nothing until the parameters form has
                                       ' been created.
                                       If Pantalla Is Nothing Then Exit Sub
                                       ' Un aviso encima se responde Sí (salir tras el error de los parámetros especiales) o se cierra.
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana IsNot Pantalla AndAlso Ventana.Modal Then
                                               Dim Sí = Botones(Ventana).FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                               If Sí IsNot Nothing Then Sí.PerformClick() Else Ventana.Close()
                                           End If
                                       Next
                                       ' BeginInvoke posts the close to the message loop. After
                                       ' the deadline nothing is edited, and the later assertions
                                       ' report what was or was not saved.
                                       If Date.Now > Límite Then Pantalla.BeginInvoke(Sub() Pantalla.Close()) : Exit Sub
                                       Dim Texto As Control = Control(Pantalla, "ctrTab1Texto4")
                                       ' Checking that Leído is still Nothing makes the read, edit
                                       ' and save happen once, on the first tick after the text
                                       ' box is enabled.
                                       If Leído Is Nothing AndAlso Texto.Enabled Then
                                           Leído = Texto.Text
                                           ' The switch's original value is read before it is set
                                           ' to False, so the test can check both what the form
                                           ' showed and what it saved.
                                           UnoLeído = Control(Pantalla, "ctrTab2Interruptor1").Value
                                           Texto.Text = Artículo
                                           Control(Pantalla, "ctrTab2Interruptor1").Value = False
                                           ' Fuera del reloj, para que siga cerrando los avisos que abra el guardado.
                                           Pantalla.BeginInvoke(Sub() Control(Pantalla, "ctrBotónGuardar").PerformClick())
                                       End If
                                   End Sub
            Reloj.Start()
            ' The call returns only when the form closes, so the timer ticks above do all the work
            ' inside it.
            Aplicaciones.EjecutaAplicación("PVTACFGPAR")
            Reloj.Stop()
        End Using
        Dim Grabado = CStr(Ejecutar("SELECT pvcp_fac_art FROM pvtacfgpar")), UnoGrabado = CInt(Ejecutar("SELECT pvcp_uno_def FROM pvtacfgpar"))
        ' The values are reset before the assertions run, so a failing assertion does not leave
        ' the test article in the table.
        Ejecutar("UPDATE pvtacfgpar SET pvcp_fac_art='', pvcp_uno_def=1")
        Assert.Equal("ANTES", Leído)
        Assert.True(UnoLeído)
        ' The saved article must be the new code, and the switch must be stored as 0.
        Assert.Equal(Artículo, Grabado)
        Assert.Equal(0, UnoGrabado)
    End Sub

    ''' <summary>Abre Facturación (PVTAFACEMI) en la acción dada, pulsa Enter en la fecha final y devuelve el listado.</summary>
    Private Function ListadoDeFacturación(Acción As ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum) As List(Of String)
        ' Pedido makes the Enter go out once. Listados stays empty if the form never lists
        ' anything before the deadline.
        Dim Listados As New List(Of String), Límite = Date.Now.AddSeconds(20), Pedido = False
        Using Reloj As New Timer With {.Interval = 100}
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Factruación).FirstOrDefault()
                                       If Pantalla Is Nothing Then Exit Sub
                                       ' Any modal window over the form is closed unread, so the
                                       ' form can go on.
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana IsNot Pantalla AndAlso Ventana.Modal Then
                                               Ventana.Close()
                                           End If
                                       Next
                                       Dim Listado As DevComponents.AdvTree.AdvTree = Control(Pantalla, "ctrListado")
                                       Dim FechaFinal As Control = Control(Pantalla, "ctrFechaFinal")
                                       If Not Pedido AndAlso FechaFinal.Enabled Then
                                           Pedido = True
                                           Pantalla.ActiveControl = FechaFinal
                                           ' OnKeyPress is protected, so it is called through
                                           ' reflection on the form with character 13 (Enter).
                                           ' BeginInvoke runs it after this tick returns, while
                                           ' the timer keeps closing dialogs.
                                           Pantalla.BeginInvoke(Sub() GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Pantalla, {New KeyPressEventArgs(Convert.ToChar(13))}))
                                       ElseIf Pedido AndAlso (Listado.Enabled OrElse Date.Now > Límite) Then
                                           ' Only the node texts are collected, and the tests look
                                           ' for folios among them.
                                           Listados = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Select(Function(N) N.Text).ToList()
                                           ' El primer cierre sólo regresa a las fechas; el segundo cierra.
                                           Pantalla.BeginInvoke(New MethodInvoker(Sub()
                                                                                              Pantalla.Close()
                                                                                              Pantalla.Close()
                                                                                          End Sub))
                                       End If
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("PVTAFACEMI", CatálogoDatabaseAction:=Acción)
            Reloj.Stop()
        End Using
        ' The list is returned after the modal call ends, that is, after the form has closed.
        Return Listados
    End Function

    ''' <summary>
    ''' Facturación (PVTAFACEMI) en su modo de cancelación: Enter en la fecha final lista las facturas activas del punto de venta
    ''' del día (tipo de factura, hechas de una nota de venta), no las de otro tipo.
    ''' </summary>
    <Fact>
    Public Sub LaFacturaciónListaLasFacturasDelPuntoDeVentaDelDía()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        ' A folio unique to this run, "F" followed by up to eight digits.
        Dim Folio = "F" & (Date.Now.Ticks Mod 100000000).ToString
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (4, 'FACTURA', 'FAC', 1, 0)")
        ' Sin artículo de facturación (leerlo pasa por los parámetros especiales del artículo, texto oculto).
        Ejecutar("UPDATE pvtacfgpar SET pvcp_fac_art=''")
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES ('T14FAC', 'CLIENTE T14FAC', 'XAXX010101000', '01', '01', '616')")
        ' Two documents of the same day, both built from nota N1: a type 4 invoice with the folio
        ' and a type 1 document with the folio plus "X". Only the first should be listed.
        Ejecutar("INSERT INTO vendoc (vdoc_suc, vdoc_tip, vdoc_fol, vdoc_cli, vdoc_fch, vdoc_sta, vdoc_sub, vdoc_imp, vdoc_tot, vdoc_sal, vdoc_ref_mod, vdoc_ref_tip, vdoc_ref_fol) " &
                 "VALUES ('01', 4, @p0, 'T14FAC', NOW(), 'A', 100, 16, 116, 116, 'VENTAS', 3, 'N1'), ('01', 1, @p1, 'T14FAC', NOW(), 'A', 100, 16, 116, 116, 'VENTAS', 3, 'N1')", Folio, Folio & "X")
        Dim Listados = ListadoDeFacturación(ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Cancelación)
        ' The rows are deleted before the assertions, so a failure leaves nothing behind.
        Ejecutar("DELETE FROM vendoc WHERE vdoc_fol IN (@p0, @p1)", Folio, Folio & "X")
        Assert.Contains(Folio, Listados)
        Assert.DoesNotContain(Folio & "X", Listados)
    End Sub

    ''' <summary>
    ''' Facturación (PVTAFACEMI) en su modo de alta, con el directorio de exportación por omisión (vacío): Enter en la fecha
    ''' final lista los tickets del día cuya nota está pagada.
    ''' </summary>
    <Fact>
    Public Sub LaFacturaciónEnAltaListaLosTicketsPagadosDelDía()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Dim Folio = "A" & (Date.Now.Ticks Mod 100000000).ToString
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (3, 'REMISION', 'REM', 1, 0), (4, 'FACTURA', 'FAC', 1, 0)")
        Ejecutar("UPDATE pvtacfgpar SET pvcp_fac_art=''")
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES ('T14FAC', 'CLIENTE T14FAC', 'XAXX010101000', '01', '01', '616')")
        ' The nota has saldo 0, which makes it paid, and it belongs to this test's caja.
        Ejecutar("INSERT INTO vendoc (vdoc_suc, vdoc_tip, vdoc_fol, vdoc_cli, vdoc_fch, vdoc_sta, vdoc_sub, vdoc_imp, vdoc_tot, vdoc_sal, vdoc_ref_mod, vdoc_ref_tip, vdoc_ref_fol, vdoc_caj) " &
                 "VALUES ('01', 3, @p0, 'T14FAC', NOW(), 'A', 100, 16, 116, 0, '', 0, '', @p1)", Folio, Caja)
        ' The ticket gets the same folio as its nota, and the test looks for that folio in the
        ' list.
        Ejecutar("INSERT INTO pvtadoc (pvdoc_suc, pvdoc_ref_tip, pvdoc_ref_fol, pvdoc_caj, pvdoc_tip, pvdoc_fol, pvdoc_fch, pvdoc_nom, pvdoc_pag_efe, pvdoc_pag_tar, pvdoc_pag_tb, pvdoc_pag_td, pvdoc_pag_cam) " &
                 "VALUES ('01', 3, @p0, @p1, 1, @p0, NOW(), 'MOSTRADOR', 116, 0, 0, 0, 0)", Folio, Caja)
        Dim Listados = ListadoDeFacturación(ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Alta)
        ' The ticket is deleted before the nota it points to.
        Ejecutar("DELETE FROM pvtadoc WHERE pvdoc_fol=@p0", Folio)
        Ejecutar("DELETE FROM vendoc WHERE vdoc_fol=@p0", Folio)
        Assert.Contains(Folio, Listados)
    End Sub

    ''' <summary>
    ''' La ventana de tickets (PVTADOC) abierta como su entrada del menú en una máquina sin caja asignada (sin el valor
    ''' NombreCaja que graba PVTACFGPAR): avisa que no hay caja y se cierra sin cargar nada.
    ''' </summary>
    <Fact>
    Public Sub SinCajaAsignadaLaVentanaDeTicketsAvisaYSeCierra()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        ' The same registry path is built in these tests: RegistroWindows.Path, then "Punto de
        ' Venta", then DirectorioRegEdit.
        Dim Ruta = ZenriTor.Core.Aplicación.RegistroWindows.Path & "Punto de Venta" & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit
        Using Llave = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Ruta)
            ' CreateSubKey opens the key or creates it. DeleteValue with False does not throw when
            ' NombreCaja is missing, which leaves the machine without a caja.
            Llave.DeleteValue("NombreCaja", False)
        End Using
        Dim Avisos As New List(Of String), Vista = False
        Using Reloj As New Timer With {.Interval = 100}
            AddHandler Reloj.Tick, Sub()
                                       Vista = Vista OrElse Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos).Any()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           ' Every modal window other than the tickets window is
                                           ' recorded with all its texts and then closed.
                                           If Ventana.Modal AndAlso Not TypeOf Ventana Is ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos Then
                                               Avisos.Add(String.Join(" | ", Textos(Ventana)))
                                               Ventana.Close()
                                           End If
                                       Next
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("PVTADOC", "", Nothing, ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.DatabaseList)
            ' The wait ends once at least one notice is recorded and the tickets window has
            ' closed.
            Esperar(Function() Avisos.Count > 0 AndAlso Not Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos).Any())
            Reloj.Stop()
        End Using
        ' El primer aviso es el de la caja; al cerrarse, la ventana pregunta aún por el corte de caja (Documentos.Formulario.vb FormClosing).
        Assert.NotEmpty(Avisos)
        ' Only the first notice is checked, because closing the window raises the cut-of-day
        ' question afterwards.
        Assert.Contains("no tiene una caja asignada", Avisos(0))
        Assert.False(Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos).Any())
    End Sub

    ''' <summary>
    ''' La ventana de tickets (PVTADOC) abierta como su entrada del menú, con caja y carpeta de cortes: al cerrarla y
    ''' aceptar el corte de caja, los tickets y el efectivo del día se leen sin error de SQL.
    ''' </summary>
    <Fact>
    Public Sub ElCorteDeCajaAlCerrarLaVentanaDeTicketsLeeElDíaSinError()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Dim Ruta = ZenriTor.Core.Aplicación.RegistroWindows.Path & "Punto de Venta" & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit
        ' The caja and the cut printer are written where the tickets window reads them, so it
        ' loads and offers the cut when closed.
        ZenriTor.Core.Funciones.Registro.Windows.Grabar(Ruta, "NombreCaja", Caja)
        ZenriTor.Core.Funciones.Registro.Windows.Grabar(Ruta, "ImpresoraCortes", "CORTES")
        Dim Avisos As New List(Of String)
        Using Reloj As New Timer With {.Interval = 100}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana.Modal AndAlso Not TypeOf Ventana Is ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos Then
                                               Avisos.Add(String.Join(" | ", Textos(Ventana)))
                                               ' Sí al corte de caja; los demás avisos se cierran.
                                               Dim Sí = Botones(Ventana).FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                               If Sí IsNot Nothing Then Sí.PerformClick() Else Ventana.Close()
                                           End If
                                       Next
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("PVTADOC", "", Nothing, ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.DatabaseList)
            ' First the tickets window must be gone. Then the second wait lets the cut run until
            ' its next notice is recorded.
            Esperar(Function() Not Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos).Any())
            ' SkipWhile drops the notices before the first one about the cut, and Skip(1) drops
            ' that one. For example, ["aviso", "corte de caja?", "listo"] leaves ["listo"], so Any
            ' is True.
            Esperar(Function() Avisos.SkipWhile(Function(A) Not A.Contains("corte de caja")).Skip(1).Any())
            Reloj.Stop()
        End Using
        Using Llave = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Ruta)
            Llave.DeleteValue("NombreCaja", False)
            ' The registry values are removed after the run, which keeps other tests without a
            ' caja.
            Llave.DeleteValue("ImpresoraCortes", False)
        End Using
        ' FindIndex gives -1 when no notice mentions the cut, and the next assertion fails on
        ' that.
        Dim Corte = Avisos.FindIndex(Function(A) A.Contains("corte de caja"))
        Assert.True(Corte >= 0)
        ' Only notices after the cut question are checked for an error code.
        Assert.DoesNotContain(Avisos.Skip(Corte + 1), Function(A) A.Contains("Código de error"))
    End Sub

    ''' <summary>
    ''' La ventana de tickets (PVTADOC) abierta como su entrada del menú (EjecutaAplicación): con un código de artículo escrito
    ''' en la caja del artículo y Enter, lo busca en el trabajo de fondo y lo pone como renglón del ticket.
    ''' </summary>
    <Fact(Skip:="Texto oculto: la carga de la ventana lee el cliente de mostrador con Clientes.Registro.FillRecord, que lee sus parámetros especiales con My.Resources.Cadenas.ota/hng/pkw (a.ag; la consulta es 'otahngpkw WHERE pes_cat = ''VENCLI'' ...', error 1064) y la carga se cierra; la búsqueda del código sí corre (SELECT invart.* ... del código) pero el artículo leído pide también sus parámetros especiales ('otahngpkw WHERE gaps_apl=''INVART'' ...'): ningún artículo llega a la lista.")>
    Public Sub LaVentanaDeTicketsTomaUnArtículoPorSuCódigo()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Dim Código = "TK" & (Date.Now.Ticks Mod 100000000).ToString
        ' The article is inserted with cost 50, sale unit PZA and conversion factor 1.
        Ejecutar("INSERT INTO invart (iart_cod, iart_clf, iart_nom, iart_uni_ven, iart_fac_con, iart_cos, iart_imp_ven, iart_con_exi) VALUES (@p0, '', 'ARTICULO DE TICKET', 'PZA', 1, 50, 1, 0)", Código)
        ' La caja de esta máquina, donde la graba PVTACFGPAR (sin ella la ventana avisa y se cierra).
        ZenriTor.Core.Funciones.Registro.Windows.Grabar(ZenriTor.Core.Aplicación.RegistroWindows.Path & "Punto de Venta" & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, "NombreCaja", Caja)
        ' Tipos and Renglones start at -1, so the assertions can tell a value that was never read
        ' from a real count.
        Dim Avisos As New List(Of String), Tipos As Integer = -1, Renglones As Integer = -1, Buscado = False, Límite = Date.Now.AddSeconds(25)
        Dim Error_ As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 100}
            AddHandler Reloj.Tick, Sub()
                                       Try
                                           Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos).FirstOrDefault()
                                           For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                               If Ventana IsNot Pantalla AndAlso Ventana.Modal Then
                                                   ' Blank texts are dropped before joining, which
                                                   ' keeps the recorded notices readable.
                                                   Avisos.Add(String.Join(" | ", Textos(Ventana).Where(Function(T) T.Trim <> "")))
                                                   Ventana.Close()
                                               End If
                                           Next
                                           If Pantalla Is Nothing OrElse Not Pantalla.IsHandleCreated Then Exit Sub
                                           Dim Artículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Control(Pantalla, "ctrInputCliente")
                                           Dim Lista As ZenriTor.Core.Forms.Controles.CaptureGrid = Control(Pantalla, "ctrDgvDetalles")
                                           ' When the 25-second limit is reached, the count is
                                           ' recorded as it is and the window is disposed, so the
                                           ' modal call returns.
                                           If Date.Now > Límite Then
                                               Renglones = Lista.Nodes.Count
                                               Pantalla.BeginInvoke(Sub() Pantalla.Dispose())
                                               Reloj.Stop()
                                               Exit Sub
                                           End If
                                           ' Buscado makes the search go out once, as soon as the
                                           ' article box is enabled and visible.
                                           If Not Buscado AndAlso Artículo.Enabled AndAlso Artículo.Visible Then
                                               Buscado = True
                                               Tipos = CType(Control(Pantalla, "ctrComboFacturarA"), ComboBox).Items.Count
                                               Pantalla.Activate()
                                               Artículo.Focus()
                                               Artículo.Text = Código
                                               ' OnKeyDown is protected, so it is invoked through
                                               ' reflection on the box with Keys.Enter. BeginInvoke
                                               ' runs it after this tick returns.
                                               Pantalla.BeginInvoke(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Artículo, {New KeyEventArgs(Keys.Enter)}))
                                           ElseIf Buscado AndAlso Lista.Nodes.Count > 0 Then
                                               Renglones = Lista.Nodes.Count
                                               Pantalla.BeginInvoke(Sub() Pantalla.Dispose())
                                               Reloj.Stop()
                                           End If
                                       Catch ex As Exception
                                           Error_ = ex
                                       End Try
                                   End Sub
            Reloj.Start()
            Try
                Aplicaciones.EjecutaAplicación("PVTADOC", "", Nothing, ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.DatabaseList)
                ' The handler stops the timer once it has a result or reaches the limit. Waiting
                ' on Reloj.Enabled waits for that to happen.
                Esperar(Function() Not Reloj.Enabled)
            Catch ex As Exception
                Error_ = ex
            End Try
            Reloj.Stop()
        End Using
        Ejecutar("DELETE FROM invart WHERE iart_cod=@p0", Código)
        Assert.Null(Error_)
        Assert.True(Buscado)
        Assert.True(Tipos > 0)
        Assert.Equal(1, Renglones)
    End Sub

    ''' <summary>
    ''' Returns the control's own Text first, then the texts of all its descendants in depth-first
    ''' order. Callers join them with " | " to record a notice.
    ''' </summary>
    Private Shared Function Textos(Contenedor As Control) As IEnumerable(Of String)
        Return {Contenedor.Text}.Concat(Contenedor.Controls.Cast(Of Control).SelectMany(Function(C) Textos(C)))
    End Function

    ''' <summary>
    ''' Same search as Botones in ProveedoresFormularioTests: direct Button children first, then the
    ''' buttons nested deeper.
    ''' </summary>
    Private Shared Function Botones(Contenedor As Control) As IEnumerable(Of Button)
        Return Contenedor.Controls.OfType(Of Button).Concat(Contenedor.Controls.Cast(Of Control).SelectMany(Function(C) Botones(C)))
    End Function

End Class
