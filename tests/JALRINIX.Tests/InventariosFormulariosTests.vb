Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Pantallas de Inventarios (Formularios/Inventarios) abiertas como las abre su entrada del menú,
''' sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que
''' llenaría el arranque tras la licencia: conexión, sucursal 01, usuario ADMIN.
''' </summary>
Public Class InventariosFormulariosTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor resets the shared globals
    ''' before every test: the connection to the seeded database, working branch 01, the ADMIN user
    ''' with empty parameters and a demo license. The screens read these globals while they load and
    ''' save.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ' La licencia como la deja el rechazo del arranque (demostrativa, sin vigencia).
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Vigencia = Nothing, .EsDemostrativo = True}
    End Sub

    ''' <summary>
    ''' The parameters screen opens in Editar mode, the duplicates flag is flipped and saved, and
    ''' the database must hold the new value. The Finally block writes the original value back.
    ''' </summary>
    <Fact>
    Public Sub LaPantallaDeParámetrosGuardaLosCambios()
        ' This value is read before the screen opens. It is both what the checkbox must show once
        ' loaded and what the cleanup restores.
        Dim Antes = CBool(Ejecutar("SELECT icp_per_dup FROM invcfgpar"))
        ' ClaveAutorizada and DatabaseAcción are set before Show, the way the menu entry opens the
        ' screen. Show is non-modal, so the test thread keeps control instead of blocking as
        ' ShowDialog would.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Configuración.Parámetros With {
            .ClaveAutorizada = "INVCFGPAR", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar}
        Try
            Pantalla.Show()
            ' Declared as Object so Enabled and Value are late-bound and the test need not name
            ' the control's type. Find with True searches nested containers. Single fails if the
            ' name is missing or repeated.
            Dim Duplicados As Object = Pantalla.Controls.Find("ctrPermitirDuplicados", True).Single()
            ' Leídos los parámetros, la pantalla pasa a edición con el valor de la base.
            Esperar(Function() Duplicados.Enabled)
            Assert.True(Duplicados.Enabled)
            ' The checkbox must match the database before anything is edited, proving the load
            ' step really ran.
            Assert.Equal(Antes, CBool(Duplicados.Value))
            ' Setting the opposite value guarantees a real change whatever the starting state, so
            ' a save that wrote nothing fails the next database check.
            Duplicados.Value = Not Antes
            CType(Pantalla.Controls.Find("ctrGuardar", True).Single(), DevComponents.DotNetBar.ButtonX).PerformClick()
            ' The screen reports a finished save by setting DialogResult to Yes. The test waits
            ' for it instead of checking at once.
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            Assert.Equal(Not Antes, CBool(Ejecutar("SELECT icp_per_dup FROM invcfgpar")))
        Finally
            ' Disposal and the restore run even when an assertion fails, so a failed run does not
            ' leave the flag flipped for later tests or runs.
            Pantalla.Dispose()
            Ejecutar("UPDATE invcfgpar SET icp_per_dup=@p0", Antes)
        End Try
    End Sub

    ''' <summary>
    ''' In Agregar mode the code box's button asks for the next folio. Then a name and guarantee
    ''' days are entered and saved, and the new row is checked in invclf.
    ''' </summary>
    <Fact>
    Public Sub LaPantallaDeClasificacionesAgregaUnaClasificación()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Clasificaciones With {
            .ClaveAutorizada = "INVCLF", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar}
        ' The code starts empty so the cleanup deletes only when a folio was really obtained.
        Dim Código As String = ""
        Try
            Pantalla.Show()
            ' The cast is needed for PerformButtonCustomClick, which the plain Control type does
            ' not offer.
            Dim CódigoCaja = CType(Pantalla.Controls.Find("ctrCódigo", True).Single(), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
            Dim Nombre As Object = Pantalla.Controls.Find("ctrNombre", True).Single()
            Esperar(Function() CódigoCaja.Enabled)
            ' Sin código, el botón de la caja pide el siguiente folio y pasa a capturar el nombre.
            CódigoCaja.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Código = CódigoCaja.Text
            ' The folio must be non-empty and absent from invclf. This proves the screen produced
            ' a fresh code and is not about to edit an existing row.
            Assert.NotEqual("", Código)
            Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM invclf WHERE iclf_cod=@p0", Código)))
            Nombre.Text = "CLASIFICACION DE PRUEBA"
            ' CType to Object only makes Value late-bound. 15 is the value read back from
            ' iclf_dia_gar.
            CType(Pantalla.Controls.Find("ctrDíasAGarantizar", True).Single(), Object).Value = 15
            CType(Pantalla.Controls.Find("ctrGuardar", True).Single(), DevComponents.DotNetBar.ButtonX).PerformClick()
            ' Grabada, la pantalla vuelve a esperar un código.
            Esperar(Function() CódigoCaja.Enabled AndAlso Not Nombre.Enabled)
            ' Both the name and the 15 days must reach the row stored under the folio the screen
            ' gave.
            Assert.Equal("CLASIFICACION DE PRUEBA", CStr(Ejecutar("SELECT iclf_nom FROM invclf WHERE iclf_cod=@p0", Código)))
            Assert.Equal(15, CInt(Ejecutar("SELECT iclf_dia_gar FROM invclf WHERE iclf_cod=@p0", Código)))
        Finally
            Pantalla.Dispose()
            If Código <> "" Then Ejecutar("DELETE FROM invclf WHERE iclf_cod=@p0", Código)
        End Try
    End Sub

    ''' <summary>
    ''' A prefix case: T8CA exists and T8C is typed. The lookup must not treat T8C as existing just
    ''' because another code starts with it.
    ''' </summary>
    <Fact>
    Public Sub LaPantallaDeClasificacionesAgregaUnCódigoConElQueEmpiezaOtro()
        ' Both codes are removed first so a leftover from an aborted run cannot make T8C already
        ' exist.
        Ejecutar("DELETE FROM invclf WHERE iclf_cod IN ('T8C', 'T8CA')")
        Ejecutar("INSERT INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc) VALUES ('T8CA', 'CLASIFICACION T8CA', 0, 0)")
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Clasificaciones With {
            .ClaveAutorizada = "INVCLF", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar}
        Dim Avisos As New List(Of String)
        Dim Reloj As Timer = Nothing
        Try
            ' The closing timer starts before Show, so any modal warning raised while the screen
            ' loads is recorded and closed instead of blocking the thread.
            Reloj = CerrarAvisos(Avisos)
            Pantalla.Show()
            Dim CódigoCaja = CType(Control(Pantalla, "ctrCódigo"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
            Dim Nombre As Object = Control(Pantalla, "ctrNombre")
            Esperar(Function() CódigoCaja.Enabled)
            ' T8C no existe aunque T8CA empiece con él: la pantalla pasa a capturar el nombre.
            CódigoCaja.Text = "T8C"
            CódigoCaja.PerformButtonCustomClick()
            ' The wait also ends as soon as a warning appears, so the assertion can fail at once
            ' with the warning text instead of waiting in vain.
            Esperar(Function() Nombre.Enabled OrElse Avisos.Count > 0)
            ' The joined warnings become the failure message, showing why the screen did not move
            ' on to the name.
            Assert.True(Nombre.Enabled, String.Join(" | ", Avisos))
            Nombre.Text = "CLASIFICACION T8C"
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() CódigoCaja.Enabled AndAlso Not Nombre.Enabled)
            Assert.Equal("CLASIFICACION T8C", CStr(Ejecutar("SELECT iclf_nom FROM invclf WHERE iclf_cod='T8C'")))
        Finally
            ' Disposing the timer first stops its ticks before the screen and its data go away.
            If Reloj IsNot Nothing Then Reloj.Dispose()
            Pantalla.Dispose()
            Ejecutar("DELETE FROM invclf WHERE iclf_cod IN ('T8C', 'T8CA')")
        End Try
    End Sub

    ' Control de una pantalla por el nombre de su campo (Friend WithEvents): las pantallas nombran sus controles con textos de recursos.
    Private Shared Function Control(Pantalla As Form, Nombre As String) As Object
        ' The control is read through its property by reflection, public or not. It comes back as
        ' Object so callers use late binding. If no property has that name, GetProperty returns
        ' Nothing and the call throws.
        Return Pantalla.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    ''' <summary>
    ''' Depth first, each control contributes its own text followed by its children's, all joined
    ''' with spaces. This flattens everything a message box shows into one string for the warnings
    ''' list.
    ''' </summary>
    Private Shared Function Textos(Contenedor As Control) As String
        Return String.Join(" ", Contenedor.Controls.Cast(Of Control).Select(Function(c) c.Text & " " & Textos(c)))
    End Function

    ' Cierra, como el usuario, los avisos modales que abra la pantalla; cuenta los cerrados.
    Private Shared Function CerrarAvisos(Avisos As List(Of String)) As Timer
        ' The 200 ms WinForms timer ticks only while the thread processes messages, such as during
        ' the test's waits. The caller owns the returned timer and must dispose it.
        Dim Reloj As New Timer With {.Interval = 200}
        AddHandler Reloj.Tick, Sub()
                                   ' ToList takes a snapshot, so closing forms cannot change
                                   ' OpenForms while it is enumerated.
                                   For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Ventana.Modal Then
                                           ' The entry holds the window title and all its texts,
                                           ' for example "Title: Message OK", for use in failure
                                           ' messages.
                                           Avisos.Add(Ventana.Text & ": " & Textos(Ventana))
                                           ' BeginInvoke defers Close until after this tick
                                           ' returns, letting the modal loop end on its own.
                                           Ventana.BeginInvoke(New Action(AddressOf Ventana.Close))
                                       End If
                                   Next
                               End Sub
        Reloj.Start()
        Return Reloj
    End Function

    ''' <summary>
    ''' Two articles priced 100 and 50 in list 1 are multiplied by 1.10. The preview must show 110,
    ''' with a net of 127.6 after the 16 tax, and the saved prices must be 110 and 55 with the cost
    ''' unchanged.
    ''' </summary>
    <Fact>
    Public Sub ElCambioDePreciosPorPorcentajeCambiaLosPreciosDeUnaLista()
        ' INSERT IGNORE leaves list 1 as it is when the seed already has it.
        Ejecutar("INSERT IGNORE INTO invlisprenam (ilpn_cod, ilpn_nom, ilpn_mar, ilpn_tip) VALUES (1, 'LISTA 1', 0, 0)")
        Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T8P%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8P%'")
        ' Each row is an Object array holding a String and a Decimal, so Fila(0) and Fila(1) go in
        ' as parameters @p0 and @p1.
        For Each Fila In {({"T8P1", 100D}), ({"T8P2", 50D})}
            Ejecutar("INSERT INTO invart (iart_cod, iart_clf, iart_nom, iart_uni_ven, iart_cos, iart_imp_ven) VALUES (@p0, '', @p1, 'PZA', 10, 16)", Fila(0), "ARTICULO " & CStr(Fila(0)))
            Ejecutar("INSERT INTO invlispre (ilpr_cod, ilpr_art, ilpr_pre) VALUES (1, @p0, @p1)", Fila(0), Fila(1))
        Next
        ' Como la abre su entrada del menú (TOOLUTIINVPRE): Aplicaciones nombra "Formularios.Herramientas.CambioDePrecios" (clase Friend,
        ' creada por su nombre como lo hace EjecutaAplicación).
        Dim Pantalla = CType(Activator.CreateInstance(GetType(VariablesGlobales).Assembly.GetType("ZenriTor.JALRINIX.Formularios.Herramientas.CambioDePrecios")),
                             ZenriTor.Core.Forms.Templates.CatalogForm)
        ' The screen is created by type name, and the authorization key is set afterwards, as for
        ' the other screens.
        Pantalla.ClaveAutorizada = "TOOLUTIINVPRE"
        Dim Avisos As New List(Of String)
        Dim Reloj As Timer = Nothing
        Try
            Reloj = CerrarAvisos(Avisos)
            Pantalla.Show()
            Dim DatoCambiar As Object = Control(Pantalla, "ctrDatoCambiar")
            ' More than one item means the options have loaded. Index 1 is chosen below, so it
            ' must exist.
            Esperar(Function() DatoCambiar.Items.Count > 1)
            Assert.True(DatoCambiar.Items.Count > 1, String.Join(" | ", Avisos))
            Dim Siguiente As Object = Control(Pantalla, "ctrSiguiente")
            ' The first Siguiente leaves the introduction for the step with the filter and the
            ' operation.
            Siguiente.PerformClick()
            ' Together with the text T8P, this filter must leave exactly the two test articles, as
            ' the row count check below requires.
            Control(Pantalla, "ctrCampoFiltro").SelectedIndex = 0
            Control(Pantalla, "ctrOperadorFiltro").SelectedIndex = 1
            Control(Pantalla, "ctrFiltro").Text = "T8P"
            ' Lista 1 como destino y como origen, multiplicada por 1.10.
            DatoCambiar.SelectedIndex = 1
            Control(Pantalla, "ctrOperador1").SelectedIndex = 3
            Control(Pantalla, "ctrOperador").SelectedIndex = 0
            ' Factor 1.1 turns 100 into 110 and 50 into 55.
            Control(Pantalla, "ctrOperador2").Value = 1.1
            Siguiente.PerformClick()
            ' CObj late-binds ProgresoActual, which the CatalogForm variable does not expose. Step
            ' 3 is the preview of the new prices.
            Esperar(Function() CObj(Pantalla).ProgresoActual = 3)
            ' If the grid is not bound to a DataTable, CType yields Nothing and the next assertion
            ' reports the recorded warnings.
            Dim Tabla = CType(Control(Pantalla, "ctrListado").DataSource, DataTable)
            Assert.True(Tabla IsNot Nothing, String.Join(" | ", Avisos))
            Assert.Equal(2, Tabla.Rows.Count)
            ' Backticks let Select name the accented column. The expected price is 100 × 1.1 =
            ' 110, compared to 6 decimals.
            Assert.Equal(110.0, CDbl(Tabla.Select("`Código`='T8P1'")(0)("Nuevo precio")), 6)
            ' The net price is 110 × 1.16 = 127.6, using the 16 stored in iart_imp_ven.
            Assert.Equal(127.6, CDbl(Tabla.Select("`Código`='T8P1'")(0)("Nuevo precio neto")), 6)
            ' The third Siguiente applies the change. DialogResult Yes marks that it finished.
            Siguiente.PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            Assert.Equal(110D, CDec(Ejecutar("SELECT ilpr_pre FROM invlispre WHERE ilpr_cod=1 AND ilpr_art=@p0", "T8P1")))
            ' The second article gives 50 × 1.1 = 55, confirming every filtered row was changed,
            ' not only the first.
            Assert.Equal(55D, CDec(Ejecutar("SELECT ilpr_pre FROM invlispre WHERE ilpr_cod=1 AND ilpr_art=@p0", "T8P2")))
            ' Sólo cambió la lista: el costo queda igual.
            Assert.Equal(10D, CDec(Ejecutar("SELECT iart_cos FROM invart WHERE iart_cod=@p0", "T8P1")))
        Finally
            If Reloj IsNot Nothing Then Reloj.Dispose()
            Pantalla.Dispose()
            ' Prices are deleted before articles, the reverse of creation order.
            Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T8P%'")
            Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8P%'")
        End Try
    End Sub

    <Fact>
    Public Sub LaPantallaDeDescuentosCambiaElPorcentajeDeUnDescuento()
        ' The insert and LAST_INSERT_ID run in one command, so the scalar returned is the new
        ' discount's code at 5 %.
        Dim Código = CInt(Ejecutar("INSERT INTO invdesc (idsc_suc, idsc_ord, idsc_clf, idsc_art, idsc_tip, idsc_gir, idsc_reg, idsc_por, idsc_fch_ini, idsc_fch_fin) " &
                                   "VALUES ('01', 1, '', 'T8D', '', '', 0, 5, '2026-01-01', '2026-12-31'); SELECT LAST_INSERT_ID()"))
        ' Como la abre su entrada del menú (INVDESC, acción Update).
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Descuentos With {
            .ClaveAutorizada = "INVDESC", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update}
        Try
            Pantalla.Show()
            Dim Listado = CType(Control(Pantalla, "ctrListado"), ListView)
            Esperar(Function() Listado.Enabled)
            ' Single, matched on the Tag record's Código, fails if the inserted discount is
            ' missing or listed twice. Sub-item 4 shows the article.
            Dim Fila = Listado.Items.Cast(Of ListViewItem).Single(Function(i) CType(i.Tag, ZenriTor.JALRINIX.Database.Módulos.Inventarios.Descuentos.Registro).Código = Código)
            Assert.Equal("T8D", Fila.SubItems(4).Text)
            ' Selecting the row loads it into the edit controls. The next wait checks that the
            ' percentage shows 5 and can be edited.
            Fila.Selected = True
            Dim Porcentaje As Object = Control(Pantalla, "ctrPorcentaje")
            Esperar(Function() CDbl(Porcentaje.Value) = 5.0 AndAlso Porcentaje.Enabled)
            Porcentaje.Value = 12.5
            ' Actualizar copies the edited value back into the list row before saving.
            Control(Pantalla, "ctrActualizar").PerformClick()
            ' The row shows two decimals. Replace turns a comma separator into a point, so 12,50
            ' and 12.50 both match.
            Assert.Equal("12.50", Fila.SubItems(8).Text.Replace(",", "."))
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            ' The stored percentage must be 12.5, set through the row and the save.
            Assert.Equal(12.5D, CDec(Ejecutar("SELECT idsc_por FROM invdesc WHERE idsc_cod=@p0", Código)))
            ' The end date was not edited. It must come back unchanged, proving the save kept the
            ' other fields.
            Assert.Equal(New Date(2026, 12, 31), CDate(Ejecutar("SELECT idsc_fch_fin FROM invdesc WHERE idsc_cod=@p0", Código)))
        Finally
            Pantalla.Dispose()
            Ejecutar("DELETE FROM invdesc WHERE idsc_cod=@p0", Código)
        End Try
    End Sub

    ''' <summary>
    ''' With a maximum of 3 and first serial SN-0098, the screen must produce SN-0098, SN-0099 and
    ''' SN-0100. The numeric suffix is incremented and its four-digit width kept.
    ''' </summary>
    <Fact>
    Public Sub LosNúmerosDeSerieConsecutivosSiguenAlPrimero()
        ' Como la abre NúmerosDeSerie (Agregar consecutivos): con la cantidad máxima que aún falta capturar.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.NúmerosDeSerieConsecutivos With {.CantidadMáxima = 3, .ClaveAutorizada = "INVNUMSER"}
        Try
            Pantalla.Show()
            Dim Serie = CType(Control(Pantalla, "ctrNúmeroDeSerie"), DevComponents.DotNetBar.Controls.TextBoxX)
            Dim Guardar = CType(Control(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX)
            ' Saving stays disabled until a serial has been entered.
            Assert.False(Guardar.Enabled)
            ' Lo que teclea el usuario: el texto cambia marcado como modificado y avisa su cambio.
            Serie.Text = "SN-0098"
            ' Setting Text already raised TextChanged while Modified was still False. Modified is
            ' set afterwards, and the protected OnTextChanged is invoked by reflection so the
            ' handler runs again as if the user had typed.
            Serie.Modified = True
            GetType(Control).GetMethod("OnTextChanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Serie, {EventArgs.Empty})
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            ' This is checked right after the click with no wait, so here the screen accepts
            ' synchronously.
            Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            ' Comparing arrays checks both the values and their order.
            Assert.Equal({"SN-0098", "SN-0099", "SN-0100"}, Pantalla.objColección.ToArray())
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The kit T8K gets two components, T8K1 with 2 and T8K2 with 3. Saving must leave two invkit
    ''' rows, the second with quantity 3.
    ''' </summary>
    <Fact>
    Public Sub ElPaqueteGuardaSusComponentes()
        Ejecutar("DELETE FROM invkit WHERE ikit_art LIKE 'T8K%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8K%'")
        For Each Clave In {"T8K", "T8K1", "T8K2"}
            ' The third parameter is the Boolean Clave = "T8K", so only the kit itself is stored
            ' with iart_es_kit set.
            Ejecutar("INSERT INTO invart (iart_cod, iart_clf, iart_nom, iart_uni_ven, iart_fac_con, iart_cos, iart_con_exi, iart_es_kit) VALUES (@p0, '', @p1, 'PZA', 1, 10, 1, @p2)",
                     Clave, "ARTICULO " & Clave, Clave = "T8K")
        Next
        ' Como la abre Artículos (INVARTKIT) para el artículo que es paquete, en edición.
        Dim Paquete As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = "T8K", .Nombre = "ARTICULO T8K", .EsKit = True}
        ' The screen edits the kit record passed in objRegistro, as Artículos would open it.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.Paquete With {
            .objRegistro = Paquete, .ClaveAutorizada = "INVARTKIT", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Edición}
        Dim Avisos As New List(Of String)
        Dim Reloj As Timer = Nothing
        Try
            Reloj = CerrarAvisos(Avisos)
            Pantalla.Show()
            Dim Cantidad As Object = Control(Pantalla, "ctrCantidad")
            Dim Artículo = CType(Control(Pantalla, "ctrArtículo"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
            ' Waiting for the article box to be enabled means the screen finished loading the kit.
            ' The assertion then reports any warnings.
            Esperar(Function() Artículo.Enabled)
            Assert.True(Artículo.Enabled, String.Join(" | ", Avisos))
            ' Cada componente: la cantidad, el código tecleado y el artículo que devuelve la búsqueda.
            For Each Componente In {({"T8K1", 2.0}), ({"T8K2", 3.0})}
                ' The quantity is set before the article, because choosing the search result adds
                ' the component row with the current quantity.
                Cantidad.Value = Componente(1)
                Artículo.Text = CStr(Componente(0))
                ' The search result is passed directly as a one-item list with columns Código and
                ' Nombre, 100 and 300 wide. Choosing it is what adds the row.
                Artículo.MostrarBusquedaDeRegistros(New List(Of ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro) From {
                    New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = CStr(Componente(0)), .Nombre = "ARTICULO " & CStr(Componente(0)),
                                                                                            .UnidadDeVenta = "PZA", .ControlDeExistencias = True}},
                    {"Código", "Nombre"}, {100, 300})
            Next
            ' Two nodes mean each component added exactly one row.
            Assert.Equal(2, CType(Control(Pantalla, "ctrCaptureGrid"), DevComponents.AdvTree.AdvTree).Nodes.Count)
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            Assert.Equal(2L, CLng(Ejecutar("SELECT COUNT(*) FROM invkit WHERE ikit_art='T8K'")))
            ' ikit_ren 2 belongs to T8K2, the second one added, so rows are numbered in the order
            ' entered.
            Assert.Equal(3D, CDec(Ejecutar("SELECT ikit_can FROM invkit WHERE ikit_art='T8K' AND ikit_ren=2 AND ikit_com='T8K2'")))
        Finally
            If Reloj IsNot Nothing Then Reloj.Dispose()
            Pantalla.Dispose()
            ' Components go before articles, since invkit refers to the article codes.
            Ejecutar("DELETE FROM invkit WHERE ikit_art LIKE 'T8K%'")
            Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8K%'")
        End Try
    End Sub

    <Fact>
    Public Sub LaListaDePreciosDelArtículoGuardaSuPrecioEnCadaLista()
        ' List 1 must exist for the screen to show a row for it.
        Ejecutar("INSERT IGNORE INTO invlisprenam (ilpn_cod, ilpn_nom, ilpn_mar, ilpn_tip) VALUES (1, 'LISTA 1', 0, 0)")
        Ejecutar("DELETE FROM invlispre WHERE ilpr_art='T8L'")
        Ejecutar("DELETE FROM invart WHERE iart_cod='T8L'")
        Ejecutar("INSERT INTO invart (iart_cod, iart_clf, iart_nom, iart_uni_ven, iart_fac_con, iart_cos) VALUES ('T8L', '', 'ARTICULO T8L', 'PZA', 1, 80)")
        Ejecutar("INSERT INTO invlispre (ilpr_cod, ilpr_art, ilpr_pre) VALUES (1, 'T8L', 100)")
        ' Como la abre Artículos (INVARTPRE) para un artículo en edición, con su costo.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.ListaDePrecios With {
            .objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = "T8L", .Nombre = "ARTICULO T8L"},
            ._Costo = 80, .ClaveAutorizada = "INVARTPRE", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar}
        Dim Avisos As New List(Of String)
        Dim Reloj As Timer = Nothing
        Try
            Reloj = CerrarAvisos(Avisos)
            Pantalla.Show()
            Dim Listado = CType(Control(Pantalla, "ctrListado"), DevComponents.AdvTree.AdvTree)
            ' Rows appear once the lists load. Single then requires list 1 to show exactly once,
            ' found by the list record in the node's Tag.
            Esperar(Function() Listado.Nodes.Count > 0)
            Dim Lista1 = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Single(Function(n) CType(n.Tag, ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro).Código = 1)
            ' Precio 100 sobre costo 80: utilidad 20, 25 %.
            Assert.Equal(100.0, CDbl(Lista1.Cells(1).Text))
            ' Cell 3 holds the margin over cost: (100 − 80) / 80 × 100 = 25.
            Assert.Equal(25.0, CDbl(Lista1.Cells(3).Text), 6)
            ' El precio que captura el usuario en la lista 1.
            Lista1.Cells(1).Text = "150"
            ' The price of 150 typed into cell 1 must be saved to list 1.
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            Assert.True(Pantalla.DialogResult = DialogResult.Yes, String.Join(" | ", Avisos))
            Assert.Equal(150D, CDec(Ejecutar("SELECT ilpr_pre FROM invlispre WHERE ilpr_cod=1 AND ilpr_art='T8L'")))
            ' Saving prices must leave the list's own name untouched.
            Assert.Equal("LISTA 1", CStr(Ejecutar("SELECT ilpn_nom FROM invlisprenam WHERE ilpn_cod=1")))
        Finally
            If Reloj IsNot Nothing Then Reloj.Dispose()
            Pantalla.Dispose()
            Ejecutar("DELETE FROM invlispre WHERE ilpr_art='T8L'")
            Ejecutar("DELETE FROM invart WHERE iart_cod='T8L'")
        End Try
    End Sub

    <Fact>
    Public Sub LosNivelesDelArtículoGuardanMínimoMáximoYDíasEnSuSucursal()
        Ejecutar("DELETE FROM invexi WHERE iexi_art='T8N'")
        ' The stock of 4 is seeded only so the test can show that saving levels does not change
        ' it.
        Ejecutar("INSERT INTO invexi (iexi_suc, iexi_art, iexi_min, iexi_max, iexi_exi, iexi_dia_gar) VALUES ('01', 'T8N', 1, 10, 4, 0)")
        ' Como la abre Artículos (INVARTSUC) para un artículo en edición.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.Niveles With {
            .objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = "T8N", .Nombre = "ARTICULO T8N"},
            .ClaveAutorizada = "INVARTSUC", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar}
        Dim Avisos As New List(Of String)
        Dim Reloj As Timer = Nothing
        Try
            Reloj = CerrarAvisos(Avisos)
            Pantalla.Show()
            Dim Máxima As Object = Control(Pantalla, "ctrExistenciaMáxima")
            ' A maximum of 10 on screen means the branch 01 row has loaded.
            Esperar(Function() CDbl(Máxima.Value) = 10)
            Assert.True(CDbl(Máxima.Value) = 10, String.Join(" | ", Avisos))
            Control(Pantalla, "ctrExistenciaMínima").Value = 5
            Máxima.Value = 50
            ' The days to guarantee are saved into the same invexi row as minimum and maximum.
            Control(Pantalla, "ctrDíasAGarantizar").Value = 7
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            Assert.True(Pantalla.DialogResult = DialogResult.Yes, String.Join(" | ", Avisos))
            ' The new minimum is read back from the working branch 01 row.
            Assert.Equal(5D, CDec(Ejecutar("SELECT iexi_min FROM invexi WHERE iexi_suc='01' AND iexi_art='T8N'")))
            Assert.Equal(50D, CDec(Ejecutar("SELECT iexi_max FROM invexi WHERE iexi_suc='01' AND iexi_art='T8N'")))
            Assert.Equal(7, CInt(Ejecutar("SELECT iexi_dia_gar FROM invexi WHERE iexi_suc='01' AND iexi_art='T8N'")))
            ' Los niveles no tocan la existencia.
            Assert.Equal(4D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T8N'")))
        Finally
            If Reloj IsNot Nothing Then Reloj.Dispose()
            Pantalla.Dispose()
            Ejecutar("DELETE FROM invexi WHERE iexi_art='T8N'")
        End Try
    End Sub

    ''' <summary>
    ''' List 1 prices of 100 and 35.25 are raised by 10, giving 110 and 45.25. Rounding to half
    ''' units then leaves 110 and turns 45.25 into 45.50.
    ''' </summary>
    <Fact>
    Public Sub RedondearAMedioPesoDejaIgualElPrecioEntero()
        Ejecutar("INSERT IGNORE INTO invlisprenam (ilpn_cod, ilpn_nom, ilpn_mar, ilpn_tip) VALUES (1, 'LISTA 1', 0, 0)")
        Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T8R%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8R%'")
        For Each Fila In {({"T8R1", 100D}), ({"T8R2", 35.25D})}
            Ejecutar("INSERT INTO invart (iart_cod, iart_clf, iart_nom, iart_uni_ven, iart_cos, iart_imp_ven) VALUES (@p0, '', @p1, 'PZA', 10, 16)", Fila(0), "ARTICULO " & CStr(Fila(0)))
            Ejecutar("INSERT INTO invlispre (ilpr_cod, ilpr_art, ilpr_pre) VALUES (1, @p0, @p1)", Fila(0), Fila(1))
        Next
        Dim Pantalla = CType(Activator.CreateInstance(GetType(VariablesGlobales).Assembly.GetType("ZenriTor.JALRINIX.Formularios.Herramientas.CambioDePrecios")),
                             ZenriTor.Core.Forms.Templates.CatalogForm)
        Pantalla.ClaveAutorizada = "TOOLUTIINVPRE"
        Dim Avisos As New List(Of String)
        Dim Reloj As Timer = Nothing
        Try
            Reloj = CerrarAvisos(Avisos)
            Pantalla.Show()
            Dim DatoCambiar As Object = Control(Pantalla, "ctrDatoCambiar")
            Esperar(Function() DatoCambiar.Items.Count > 1)
            Dim Siguiente As Object = Control(Pantalla, "ctrSiguiente")
            Siguiente.PerformClick()
            Control(Pantalla, "ctrCampoFiltro").SelectedIndex = 0
            Control(Pantalla, "ctrOperadorFiltro").SelectedIndex = 1
            Control(Pantalla, "ctrFiltro").Text = "T8R"
            ' Lista 1 más 10: 110 y 45.25.
            DatoCambiar.SelectedIndex = 1
            Control(Pantalla, "ctrOperador1").SelectedIndex = 3
            ' This operator index differs from the percentage test and, with value 10, is the
            ' addition the test comment describes.
            Control(Pantalla, "ctrOperador").SelectedIndex = 2
            Control(Pantalla, "ctrOperador2").Value = 10
            Siguiente.PerformClick()
            Esperar(Function() CObj(Pantalla).ProgresoActual = 3)
            ' The Object returned by Control is converted implicitly to ButtonX. The assertion
            ' checks that the decimals tool is available on the preview step.
            Dim Decimales As DevComponents.DotNetBar.ButtonX = Control(Pantalla, "ctrToolDecimales")
            Assert.True(Decimales.Visible AndAlso Decimales.Enabled, String.Join(" | ", Avisos))
            Decimales.PerformClick()
            ' The 50 option of the decimals menu is the half-unit rounding checked below.
            CType(Control(Pantalla, "ctrToolDecimales50"), DevComponents.DotNetBar.ButtonItem).PerformClick()
            Siguiente.PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            ' 110 ya está en medio peso; 45.25 sube a 45.50.
            Assert.Equal(110D, CDec(Ejecutar("SELECT ilpr_pre FROM invlispre WHERE ilpr_cod=1 AND ilpr_art='T8R1'")))
            Assert.Equal(45.5D, CDec(Ejecutar("SELECT ilpr_pre FROM invlispre WHERE ilpr_cod=1 AND ilpr_art='T8R2'")))
        Finally
            If Reloj IsNot Nothing Then Reloj.Dispose()
            Pantalla.Dispose()
            Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T8R%'")
            Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8R%'")
        End Try
    End Sub

    ''' <summary>
    ''' Article T8M1 costs 100 and its class T8MC has a 20 % margin in list 1. The new price must be
    ''' 100 + 20 % = 120, inserted because the list had no price for it.
    ''' </summary>
    <Fact>
    Public Sub ElCambioDePreciosPorCostoMásMargenTomaElMargenDeLaClasificación()
        Ejecutar("INSERT IGNORE INTO invlisprenam (ilpn_cod, ilpn_nom, ilpn_mar, ilpn_tip) VALUES (1, 'LISTA 1', 0, 0)")
        Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T8M%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8M%'")
        Ejecutar("DELETE FROM invlismar WHERE ilm_cod LIKE 'T8M%'")
        Ejecutar("INSERT INTO invart (iart_cod, iart_clf, iart_nom, iart_uni_ven, iart_fac_con, iart_cos, iart_imp_ven) VALUES ('T8M1', 'T8MC', 'ARTICULO T8M1', 'PZA', 1, 100, 16)")
        ' INSERT IGNORE keeps an existing T8MC class. The article is inserted with that class just
        ' above.
        Ejecutar("INSERT IGNORE INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc) VALUES ('T8MC', 'CLASIFICACION T8MC', 0, 0)")
        ' 20 % para la clasificación en la lista 1.
        Ejecutar("INSERT INTO invlismar (ilm_lis, ilm_cat, ilm_cod, ilm_mar, ilm_tip) VALUES (1, 'Clasificación', 'T8MC', 20, 0)")
        Dim Pantalla = CType(Activator.CreateInstance(GetType(VariablesGlobales).Assembly.GetType("ZenriTor.JALRINIX.Formularios.Herramientas.CambioDePrecios")),
                             ZenriTor.Core.Forms.Templates.CatalogForm)
        Pantalla.ClaveAutorizada = "TOOLUTIINVPRE"
        Dim Avisos As New List(Of String)
        Dim Reloj As Timer = Nothing
        Try
            Reloj = CerrarAvisos(Avisos)
            Pantalla.Show()
            Dim DatoCambiar As Object = Control(Pantalla, "ctrDatoCambiar")
            Esperar(Function() DatoCambiar.Items.Count > 1)
            Dim Siguiente As Object = Control(Pantalla, "ctrSiguiente")
            Siguiente.PerformClick()
            Control(Pantalla, "ctrCampoFiltro").SelectedIndex = 0
            ' Unlike the other price tests, this operator index, with the full code T8M1, must
            ' select only that article, and the grid's first row is read as its price.
            Control(Pantalla, "ctrOperadorFiltro").SelectedIndex = 0
            Control(Pantalla, "ctrFiltro").Text = "T8M1"
            DatoCambiar.SelectedIndex = 1
            ' Source index 1, instead of 3 in the other price tests, is the cost-plus-margin basis
            ' the test name refers to.
            Control(Pantalla, "ctrOperador1").SelectedIndex = 1
            Siguiente.PerformClick()
            Esperar(Function() CObj(Pantalla).ProgresoActual = 3)
            Dim Tabla = CType(Control(Pantalla, "ctrListado").DataSource, DataTable)
            Assert.True(Tabla IsNot Nothing, String.Join(" | ", Avisos))
            ' 120 = cost 100 plus the class's 20 %.
            Assert.Equal(120.0, CDbl(Tabla.Rows(0)("Nuevo precio")), 6)
            Siguiente.PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            ' Sin precio en la lista, el cambio lo inserta.
            Assert.Equal(120D, CDec(Ejecutar("SELECT ilpr_pre FROM invlispre WHERE ilpr_cod=1 AND ilpr_art='T8M1'")))
        Finally
            If Reloj IsNot Nothing Then Reloj.Dispose()
            Pantalla.Dispose()
            Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T8M%'")
            Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8M%'")
            Ejecutar("DELETE FROM invlismar WHERE ilm_cod LIKE 'T8M%'")
            ' The class is removed last, after the margin row that refers to it.
            Ejecutar("DELETE FROM invclf WHERE iclf_cod='T8MC'")
        End Try
    End Sub

    ' Números de serie (007): la captura uno por uno, como la abre un movimiento de un artículo con series (agregar).
    Private Shared Function AbrirNúmerosDeSerie(Total As Integer, Previas As List(Of String)) As ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.NúmerosDeSerie
        ' The screen needs Total serials for article T9S. Previas lists serials already captured
        ' elsewhere, or Nothing. It opens in Add mode, non-modally, and the caller must dispose
        ' it.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.NúmerosDeSerie With {
            .objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = "T9S", .Nombre = "ARTICULO T9S"},
            .TotalSeriesNecesarias = Total, .SeriesCapturadasPreviamente = Previas, .ClaveAutorizada = "INVNUMSER",
            .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Add}
        Pantalla.Show()
        Return Pantalla
    End Function

    ' Lo que teclea el usuario en la caja de la serie, con Enter.
    Private Shared Sub TeclearSerie(Pantalla As Form, Serie As String)
        ' The box is cast to SearchTextBoxX, the type used for the serial box in this screen.
        Dim Caja = CType(Control(Pantalla, "ctrNúmeroDeSerie"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
        Caja.Text = Serie
        ' The protected OnKeyDown is invoked by reflection with Enter, raising KeyDown as the key
        ' would. The capture runs synchronously, so callers assert right after.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Caja, {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub LosNúmerosDeSerieSeCapturanUnoPorUno()
        ' Two serials are needed and none were captured earlier.
        Dim Pantalla = AbrirNúmerosDeSerie(2, Nothing)
        Try
            TeclearSerie(Pantalla, "SN-1")
            ' One of two serials is not enough, so the screen must still be open and not accepted.
            Assert.NotEqual(DialogResult.Yes, Pantalla.DialogResult)
            ' Con la segunda se completa la cantidad y la pantalla se acepta sola.
            TeclearSerie(Pantalla, "SN-2")
            Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            Assert.Equal({"SN-1", "SN-2"}, Pantalla.objColección.ToArray())
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UnNúmeroDeSerieRepetidoOYaCapturadoSeRechaza()
        ' SN-7 counts as already captured, so typing it here must be refused.
        Dim Pantalla = AbrirNúmerosDeSerie(2, New List(Of String) From {"SN-7"})
        Try
            TeclearSerie(Pantalla, "SN-5")
            ' A repeat of SN-5 in the same capture must be refused.
            TeclearSerie(Pantalla, "SN-5")
            TeclearSerie(Pantalla, "SN-7")
            Assert.NotEqual(DialogResult.Yes, Pantalla.DialogResult)
            ' Only the first SN-5 was added. Neither the repeat nor SN-7 added a node.
            Assert.Equal(1, CType(Control(Pantalla, "ctrCaptureGrid"), ZenriTor.Core.Forms.Controles.CaptureGrid).Nodes.Count)
            TeclearSerie(Pantalla, "SN-6")
            ' SN-6 completes the two needed. SN-7 is not in the collection because it came from
            ' the earlier capture.
            Assert.Equal({"SN-5", "SN-6"}, Pantalla.objColección.ToArray())
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LaSelecciónMasivaOfreceLasSeriesDelArtículoEnLaSucursal()
        ' Three serials are seeded for T9M: SN-A and SN-C in branch 01, SN-Z in branch 02. Only
        ' the working branch 01 ones may be offered.
        Ejecutar("DELETE FROM invser WHERE iser_art='T9M'")
        For Each Serie In {"SN-A|01", "SN-C|01", "SN-Z|02"}
            Ejecutar("INSERT INTO invser (iser_art, iser_ser, iser_suc) VALUES ('T9M', @p0, @p1)", Serie.Split("|"c)(0), Serie.Split("|"c)(1))
        Next
        ' Como la abre NúmerosDeSerie (botón de la caja vacía, en edición): por las series que aún faltan.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.NúmerosDeSerieMasivo With {
            .objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = "T9M"},
            .TotalSeriesNecesarias = 1, .ClaveAutorizada = "INVNUMSER"}
        Try
            Pantalla.Show()
            Dim Rejilla = CType(Control(Pantalla, "ctrCaptureGrid"), ZenriTor.Core.Forms.Controles.CaptureGrid)
            Dim Guardar = CType(Control(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX)
            ' Leídas, la primera (la más reciente) queda elegida y completa la cantidad.
            Esperar(Function() Guardar.Enabled)
            ' Two nodes confirm that SN-Z from branch 02 was left out.
            Assert.Equal(2, Rejilla.Nodes.Count)
            Guardar.PerformClick()
            Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            ' With one serial needed, only SN-C is chosen, the branch 01 serial inserted after
            ' SN-A.
            Assert.Equal({"SN-C"}, Pantalla.objColección.ToArray())
        Finally
            Pantalla.Dispose()
            Ejecutar("DELETE FROM invser WHERE iser_art='T9M'")
        End Try
    End Sub

    ' ---- Artículos (INVART) ----

    ''' <summary>
    ''' Abre la entrada del menú Clave desde la ventana principal en la acción de su entrada y, con su carga de fondo (el
    ''' trabajador Trabajo) terminada, pulsa F2 (Agregar) y corre Pasos sobre la pantalla de tipo T (los avisos modales se cierran). Devuelve si la pantalla seguía abierta.
    ''' </summary>
    Private Shared Function ConLaPantalla(Of T As ZenriTor.Core.Forms.Templates.CatalogForm)(Clave As String, Trabajo As String, Pasos As Action(Of T)) As Boolean
        ' The application list is filled only if empty. The root namespace is set so
        ' EjecutaAplicación builds screen type names in the program's assembly, not the test
        ' runner's.
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        ' An exception inside a timer handler would not reach the test method. It is kept in Falla
        ' and rethrown after the screen closes.
        Dim Falla As Exception = Nothing, Abierta As Boolean = False
        ' Two timers are used. Cerrador, every 250 ms, closes modal forms that are not the screen.
        ' Reloj, once at 300 ms, drives the screen itself.
        Using Reloj As New Timer With {.Interval = 300}, Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              ' The screen itself is excluded because it too opens
                                              ' as a modal form, and closing it here would end the
                                              ' test early.
                                              If Ventana.Modal AndAlso TypeOf Ventana IsNot T Then Ventana.Close()
                                          Next
                                      End Sub
            AddHandler Reloj.Tick, Sub()
                                       ' The timer is stopped first, so this handler runs at most
                                       ' once even though its waits outlast the interval.
                                       Reloj.Stop()
                                       Dim Pantalla = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                       If Pantalla Is Nothing Then Return
                                       Try
                                           ' A VB WithEvents member keeps its value in a field
                                           ' named with a leading underscore, so _ctrWorker
                                           ' reaches the BackgroundWorker behind ctrWorker.
                                           Dim Campo = GetType(T).GetField("_" & Trabajo, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                           Dim Hilo As ComponentModel.BackgroundWorker = CType(Campo.GetValue(Pantalla), ComponentModel.BackgroundWorker)
                                           ' Loading is done when the worker is idle and the
                                           ' cursor is back to Default.
                                           Esperar(Function() Not Hilo.IsBusy AndAlso Pantalla.Cursor = Cursors.Default)
                                           ' The state is recorded before F2, because loading may
                                           ' already have closed or hidden the screen.
                                           Abierta = Not Pantalla.IsDisposed AndAlso Pantalla.Visible
                                           ' F2 (Agregar), como el usuario.
                                           If Abierta Then CType(Comun.Campo(Pantalla, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem).PerformClick()
                                           ' F2 may start the worker again, so the same condition
                                           ' is awaited before the steps run.
                                           Esperar(Function() Not Hilo.IsBusy AndAlso Pantalla.Cursor = Cursors.Default)
                                           If Abierta Then Pasos(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           If Not Pantalla.IsDisposed Then
                                               ' The screen is returned to Leer before Close, so it
                                               ' closes from the read state and not from the add
                                               ' state F2 left.
                                               Pantalla.DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Leer
                                               Pantalla.Close()
                                           End If
                                       End Try
                                   End Sub
            Cerrador.Start()
            Reloj.Start()
            ' The screen opens modally here, so this call returns only after the timer handler
            ' closes it. The following wait makes sure no screen of type T remains.
            Aplicaciones.EjecutaAplicación(Clave, "", Principal())
            Esperar(Function() Not Application.OpenForms.OfType(Of T).Any())
        End Using
        ' The original message is kept, with the original exception as the inner one and its stack
        ' trace.
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return Abierta
    End Function

    <Fact>
    Public Sub LaPantallaDeArtículosCargaLosImpuestosDeCompraYVenta()
        ' The number of genimp rows is the expected item count for both lists checked below.
        Dim Impuestos = CInt(Ejecutar("SELECT COUNT(*) FROM genimp"))
        Dim Compra = -1, Venta = -1
        Dim Abierta = ConLaPantalla(Of ZenriTor.JALRINIX.Formularios.Inventarios.Artículos)("INVART", "ctrWorker",
            Sub(Pantalla)
                ' Compra and Venta start at −1, so a step that never ran cannot pass by accident
                ' with an empty database.
                Compra = CType(Control(Pantalla, "ComboBoxUnidadPresentacion"), ComboBox).Items.Count
                Venta = CType(Control(Pantalla, "ComboBoxClaveTeneduria"), ComboBox).Items.Count
            End Sub)
        ' False here means the screen closed or hid itself while loading, before the steps could
        ' run.
        Assert.True(Abierta)
        Assert.Equal(Impuestos, Compra)
        Assert.Equal(Impuestos, Venta)
    End Sub

End Class
