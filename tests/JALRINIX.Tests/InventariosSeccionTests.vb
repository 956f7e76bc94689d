Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Inventarios: pantallas abiertas desde su clave de menú con Aplicaciones.EjecutaAplicación, sobre la
''' base de crear-base.sh (MariaDB en 127.0.0.1) y el estado global que llenaría el arranque tras la licencia. Cada
''' prueba crea sus renglones con códigos T6… y los borra antes de empezar.
''' </summary>
Public Class InventariosSeccionTests


    ''' <summary>
    ''' xUnit builds a new instance for every test, so this constructor resets the shared global
    ''' state before each one. That state is the connection, branch "01", user "ADMIN" with no
    ''' special-action parameters, and a demonstration licence. Any parameters a test sets on the
    ''' user therefore last only for that test.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Vigencia = Nothing, .EsDemostrativo = True}
        ' VariablesGlobales is shared across instances, so the application table is loaded by the
        ' first test only and reused by the rest.
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        ' The deletes match only list codes 61 and 62 or the T6 prefix, so seeded rows outside
        ' those patterns survive every run.
        Ejecutar("DELETE FROM invlisprenam WHERE ilpn_cod IN (61, 62)")
        Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T6%'")
        Ejecutar("DELETE FROM invexi WHERE iexi_art LIKE 'T6%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T6%'")
        Ejecutar("DELETE FROM invren WHERE iren_art LIKE 'T6%'")
        Ejecutar("DELETE FROM invdoc WHERE idoc_con LIKE 'T6%'")
        ' NuevoArtículo classifies articles as T6, so this row must exist; IGNORE turns the insert
        ' into a no-op once it already does.
        Ejecutar("INSERT IGNORE INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc) VALUES ('T6', 'CLASIFICACION T6', 0, 0)")
    End Sub

    ''' <summary>
    ''' Opens a fresh connection per call, apart from the global one the screens use, so checks read
    ''' what any other client would see. Returns the first column of the first row; for DELETE,
    ''' INSERT and UPDATE the result is simply discarded.
    ''' </summary>
    Private Shared Function Ejecutar(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                ' Placeholders bind by position in the ParamArray. Ejecutar("... @p1 ... @p0",
                ' Existencia, Código) sends Existencia as @p0 and Código as @p1, whatever their
                ' order in the SQL.
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Polls every 20 ms while pumping the message queue, so WinForms timers, background-load
    ''' callbacks and modal dialogs on the UI thread keep running during the wait. On timeout it
    ''' just returns; a test notices only through a later assert.
    ''' </summary>
    Private Shared Sub Esperar(Condición As Func(Of Boolean), Optional Segundos As Integer = 10)
        Dim Límite = Date.Now.AddSeconds(Segundos)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Fetches a screen member by name through reflection, non-public included, and returns it as
    ''' Object so callers cast it or bind late. An unknown name makes GetProperty return Nothing,
    ''' and the GetValue call then throws.
    ''' </summary>
    Private Shared Function Control(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    ''' <summary>
    ''' Abre la clave del menú como el programa (EjecutaAplicación, con la acción de su entrada) y corre Pasos sobre la
    ''' pantalla de tipo T en cuanto se muestra; los avisos modales de otro tipo se cierran y se guardan en Avisos. Si la
    ''' pantalla sigue abierta al acabar, se cierra.
    ''' </summary>
    Private Shared Sub EnLaPantalla(Of T As Form)(Clave As String, Pasos As Action(Of T), Optional Avisos As List(Of String) = Nothing, Optional Referencias As Aplicaciones.Referencias = Nothing)
        ' Exceptions raised inside a Tick handler would not reach the test, so they are parked in
        ' Falla and rethrown after the timers are disposed.
        Dim Falla As Exception = Nothing, Límite = Date.Now.AddSeconds(20)
        ' Both are WinForms timers and tick on the UI thread. They fire only while a message loop
        ' runs, either the screen's own loop or Esperar's DoEvents.
        Using Reloj As New Timer With {.Interval = 300}, Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          ' ToList takes a snapshot because closing a form changes
                                          ' OpenForms while it is being enumerated.
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              ' Screen T is never closed here even if it is modal;
                                              ' only other dialogs, such as warnings, are recorded
                                              ' and dismissed so they cannot block the run.
                                              If Ventana.Modal AndAlso TypeOf Ventana IsNot T Then
                                                  If Avisos IsNot Nothing Then Avisos.Add(TextosDe(Ventana))
                                                  Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(V) V.Visible)
                                       If Pantalla Is Nothing Then
                                           ' Sin pantalla visible a tiempo: se cierran las de tipo T que hubiera.
                                           If Date.Now > Límite Then
                                               Reloj.Stop()
                                               Falla = New TimeoutException("La pantalla " & GetType(T).Name & " no se mostró")
                                               For Each Ventana In Application.OpenForms.OfType(Of T).ToList()
                                                   Ventana.Close()
                                               Next
                                           End If
                                           Return
                                       End If
                                       ' Stopped before Pasos runs: the Esperar calls inside Pasos
                                       ' pump messages, and a running Reloj would otherwise start
                                       ' Pasos again on the same screen.
                                       Reloj.Stop()
                                       Try
                                           Pasos(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           If Not Pantalla.IsDisposed AndAlso Pantalla.Visible Then
                                               Try
                                                   ' Clearing Modificado lets the close go ahead
                                                   ' without pending edits. A screen without that
                                                   ' property makes GetProperty return Nothing, and the
                                                   ' resulting exception is swallowed.
                                                   Pantalla.GetType().GetProperty("Modificado").SetValue(Pantalla, False)
                                               Catch
                                               End Try
                                               ' Algunas pantallas sólo limpian al primer intento de cierre y cierran al segundo.
                                               For Intento = 1 To 3
                                                   If Pantalla.IsDisposed OrElse Not Pantalla.Visible Then Exit For
                                                   ' Setting DialogResult on a form shown modally ends
                                                   ' its ShowDialog loop; each of the three attempts
                                                   ' waits up to one second for the form to go away.
                                                   Pantalla.DialogResult = DialogResult.Cancel
                                                   Esperar(Function() Pantalla.IsDisposed OrElse Not Pantalla.Visible, 1)
                                               Next
                                           End If
                                       End Try
                                   End Sub
            ' The timers start before EjecutaAplicación because that call may not return while the
            ' screen runs modally. Until the screen closes, their ticks are the only test code
            ' that runs. If the call does return earlier, the Esperar below keeps pumping until no
            ' visible T remains, for up to 10 seconds.
            Cerrador.Start()
            Reloj.Start()
            Aplicaciones.EjecutaAplicación(Clave, "", Nothing, ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna, False, Referencias)
            Esperar(Function() Not Application.OpenForms.OfType(Of T).Any(Function(V) V.Visible))
        End Using
        ' The original exception is kept as the inner exception, so its stack trace survives in
        ' the test failure.
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
    End Sub

    ''' <summary>
    ''' Joins the Text of a control and all its descendants, recursively and separated by spaces.
    ''' For a form "Aviso" holding labels "Sin datos" and "Aceptar", this gives "Aviso Sin datos
    ''' Aceptar ", so asserts can use Contains whichever child holds the message.
    ''' </summary>
    Private Shared Function TextosDe(Contenedor As Control) As String
        Return Contenedor.Text & " " & String.Join(" ", Contenedor.Controls.Cast(Of Control).Select(Function(C) TextosDe(C)))
    End Function

    ' ---- INVCFGPRE: nombres, márgenes y tipo de las listas de precios ----

    <Fact>
    Public Sub LasListasDePreciosSeConfiguranDesdeSuMenú()
        ' Two lists are inserted so the test can show that editing T61 leaves T62 unchanged.
        Ejecutar("INSERT INTO invlisprenam (ilpn_cod, ilpn_nom, ilpn_mar, ilpn_tip) VALUES (61, 'LISTA T61', 0, 0), (62, 'LISTA T62', 5, 0)")
        Dim Cerrada As DialogResult = DialogResult.None
        EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Inventarios.Configuración.ListaDePrecios)("INVCFGPRE",
            Sub(Pantalla)
                Dim Listado As DevComponents.AdvTree.AdvTree = Control(Pantalla, "ctrListado")
                ' The test treats filled nodes plus the default cursor as the end of the screen's
                ' load; editing earlier could race with the fill.
                Esperar(Function() Listado.Nodes.Count > 0 AndAlso Pantalla.Cursor = Cursors.Default)
                ' Single fails if the seeded name shows up zero times or more than once.
                Dim Nodo = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Single(Function(N) N.Text = "LISTA T61")
                Nodo.Text = "MAYOREO T61"
                Nodo.Cells(1).Text = "15"
                ' Cell 1 holds the margin and cell 2 hosts a combo for the type; index 1 is read
                ' back from ilpn_tip as 1 below.
                CType(Nodo.Cells(2).HostedControl, ComboBox).SelectedIndex = 1
                CType(Control(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                ' Saving closes the screen by setting DialogResult, and Yes is what a successful
                ' save leaves behind.
                Esperar(Function() Pantalla.DialogResult <> DialogResult.None)
                Cerrada = Pantalla.DialogResult
            End Sub)
        Assert.Equal(DialogResult.Yes, Cerrada)
        Assert.Equal("MAYOREO T61", CStr(Ejecutar("SELECT ilpn_nom FROM invlisprenam WHERE ilpn_cod=61")))
        Assert.Equal(15D, CDec(Ejecutar("SELECT ilpn_mar FROM invlisprenam WHERE ilpn_cod=61")))
        Assert.Equal(1, CInt(Ejecutar("SELECT ilpn_tip FROM invlisprenam WHERE ilpn_cod=61")))
        Assert.Equal("LISTA T62", CStr(Ejecutar("SELECT ilpn_nom FROM invlisprenam WHERE ilpn_cod=62")))
    End Sub

    Private Shared Sub NuevoArtículo(Código As String, Costo As Decimal, Optional Existencia As Decimal = -1)
        Dim Artículo As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = Código, .Nombre = "ARTICULO " & Código,
            .UnidadDeCompra = "PZA", .UnidadDeVenta = "PZA", .FactorDeConversión = 1, .Costo = Costo, .ControlDeExistencias = True}
        Artículo.Clasificación.Código = "T6"
        Assert.Equal(1, Artículo.AddRecord())
        If Existencia >= 0 Then Ejecutar("INSERT INTO invexi (iexi_suc, iexi_art, iexi_min, iexi_max, iexi_exi, iexi_dia_gar) VALUES ('01', @p1, 0, 0, @p0, 0)", Existencia, Código)
    End Sub

    ''' <summary>
    ''' When no stock row exists, ExecuteScalar gives Nothing and CDec turns it into 0.
    ''' </summary>
    Private Shared Function Existencia(Artículo As String) As Decimal
        Return CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art=@p0", Artículo))
    End Function

    ' ---- INVAJU: el ajuste rápido fija la existencia con un documento de entrada o salida por la diferencia ----

    Private Shared Sub Ajustar(Artículo As String, Nueva As Decimal, Optional ByRef Mostrada As String = Nothing)
        ' VB lambdas cannot capture a ByRef parameter, so the shown stock goes through this local
        ' and is copied to Mostrada after the screen closes.
        Dim Vista As String = Nothing
        EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Inventarios.AjustesRápidos)("INVAJU",
            Sub(Pantalla)
                Dim Caja As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Control(Pantalla, "ctrArtículo")
                Dim NuevaExistencia As Object = Control(Pantalla, "ctrNuevaExistencia")
                Dim Guardar As DevComponents.DotNetBar.ButtonX = Control(Pantalla, "ctrGuardar")
                Esperar(Function() Caja.Enabled)
                Caja.Text = Artículo
                ' Presses the search button of the box, just as a user would after typing the
                ' code.
                Caja.PerformButtonCustomClick()
                ' Elegido el artículo, la pantalla lee su existencia en la sucursal y pasa a la nueva existencia.
                Esperar(Function() NuevaExistencia.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                Vista = CType(Control(Pantalla, "ctrExistenciaActual"), Windows.Forms.Control).Text
                ' NuevaExistencia stays as Object, so Value is set by late binding without naming
                ' the control's type.
                NuevaExistencia.Value = Nueva
                CType(Control(Pantalla, "ctrConcepto"), Windows.Forms.Control).Text = "T6 AJUSTE"
                ' Saving must already be possible once the article, the new stock and the concept
                ' are filled in; this fails before the click if it is not.
                Assert.True(Guardar.Enabled)
                Guardar.PerformClick()
                ' Grabado, la pantalla vuelve a esperar un artículo.
                Esperar(Function() Caja.Enabled AndAlso Caja.Text = "" AndAlso Pantalla.Cursor = Cursors.Default)
            End Sub)
        Mostrada = Vista
    End Sub

    <Fact>
    Public Sub ElAjusteRápidoFijaLaExistencia()
        ' Stock goes 10 to 7, an exit of 3, then 7 to 12, an entry of 5. Ordered by quantity, the
        ' 3-unit row of type 4 comes before the 5-unit row of type 3, giving "4,3".
        NuevoArtículo("T6A", 4D, 10D)
        Dim Mostrada As String = Nothing
        Ajustar("T6A", 7D, Mostrada)
        ' The screen shows the stock before the change, that is, the 10 seeded here.
        Assert.Equal(10D, CDec(Mostrada))
        Assert.Equal(7D, Existencia("T6A"))
        ' Hacia arriba, con el tipo de entrada por ajuste (3).
        Ajustar("T6A", 12D)
        Assert.Equal(12D, Existencia("T6A"))
        Assert.Equal("4,3", CStr(Ejecutar("SELECT GROUP_CONCAT(iren_tip ORDER BY iren_can) FROM invren WHERE iren_art='T6A'")))
    End Sub

    <Fact>
    Public Sub ElAjusteRápidoRechazaUnArtículoSinControlDeExistencias()
        NuevoArtículo("T6N", 4D, 10D)
        ' Stock control is switched off directly in the table after creation, leaving a stock row
        ' of 10 that must stay untouched.
        Ejecutar("UPDATE invart SET iart_con_exi=0 WHERE iart_cod='T6N'")
        Dim Avisos As New List(Of String)
        Dim Capturable = True, Texto = "?"
        EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Inventarios.AjustesRápidos)("INVAJU",
            Sub(Pantalla)
                Dim Caja As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Control(Pantalla, "ctrArtículo")
                Esperar(Function() Caja.Enabled)
                Caja.Text = "T6N"
                Caja.PerformButtonCustomClick()
                ' Avisos is the same list EnLaPantalla's closer fills, so this wait ends once the
                ' warning has been shown and dismissed.
                Esperar(Function() Avisos.Count > 0 AndAlso Pantalla.Cursor = Cursors.Default)
                Capturable = CType(Control(Pantalla, "ctrNuevaExistencia"), Windows.Forms.Control).Enabled
                Texto = Caja.Text
            End Sub, Avisos)
        ' Un aviso, la caja vacía para otro código y la existencia sin tocar.
        Assert.Single(Avisos)
        Assert.False(Capturable)
        Assert.Equal("", Texto)
        Assert.Equal(10D, Existencia("T6N"))
    End Sub

    ''' <summary>
    ''' Sin el movimiento de salida por ajuste (código 4) la pantalla avisa y se cierra sola: no queda lista para capturar.
    ''' </summary>
    <Fact>
    Public Sub ElAjusteRápidoSinMovimientosDeAjusteAvisaYSeCierra()
        ' This removes a shared seed row, and the Finally puts it back with IGNORE even if the
        ' test fails, so later adjustment tests still find type 4.
        Ejecutar("DELETE FROM invcfgmov WHERE icm_cod=4")
        Dim Avisos As New List(Of String)
        ' Forzada records whether the test had to cancel the screen after 10 seconds; asserting it
        ' False shows the screen closed by itself.
        Dim Forzada = False, Límite = Date.Now.AddSeconds(10)
        Try
            ' EnLaPantalla is not used because it waits for a usable screen and runs steps on it;
            ' here the screen is expected to quit before it can be used.
            Using Cerrador As New Timer With {.Interval = 250}
                AddHandler Cerrador.Tick, Sub()
                                              For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                  If TypeOf Ventana Is ZenriTor.JALRINIX.Formularios.Inventarios.AjustesRápidos Then
                                                      If Ventana.Visible AndAlso Date.Now > Límite Then
                                                          Forzada = True
                                                          Ventana.DialogResult = DialogResult.Cancel
                                                      End If
                                                  ElseIf Ventana.Modal Then
                                                      Avisos.Add(TextosDe(Ventana))
                                                      Ventana.Close()
                                                  End If
                                              Next
                                          End Sub
                Cerrador.Start()
                ' No wait follows this call; the asserts rely on the warning having been captured
                ' by the time it returns.
                Aplicaciones.EjecutaAplicación("INVAJU", "")
            End Using
        Finally
            Ejecutar("INSERT IGNORE INTO invcfgmov (icm_cod, icm_nom, icm_abr, icm_tip, icm_rep) VALUES (4, 'SALIDA POR AJUSTE', 'AS', 2, 0)")
        End Try
        Assert.Single(Avisos)
        Assert.Contains("movimientos de almacén", Avisos(0))
        Assert.False(Forzada)
    End Sub

    ' ---- INVVERPRE: el verificador muestra el precio de la lista (la 1 desde el menú; otra si quien lo abre la nombra) ----

    Private Shared Function PrecioMostrado(Artículo As String, Optional Lista As Object = Nothing) As String
        ' A given list travels to the screen as Referencias.Objeto; Nothing passes no Referencias
        ' at all.
        Dim Mostrado As String = Nothing
        EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Inventarios.VerificadorDePrecios)("INVVERPRE",
            Sub(Pantalla)
                Dim Caja As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Control(Pantalla, "ctrArtículo")
                Esperar(Function() Caja.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                Caja.Text = Artículo
                Caja.PerformButtonCustomClick()
                Dim Nombre As Windows.Forms.Control = Control(Pantalla, "ctrNombre")
                ' A non-empty name marks the article as looked up, and the net price is read only
                ' after that.
                Esperar(Function() Nombre.Text <> "")
                Mostrado = CType(Control(Pantalla, "ctrPrecioNeto"), Windows.Forms.Control).Text
            End Sub, Nothing, If(Lista Is Nothing, Nothing, New Aplicaciones.Referencias With {.Objeto = Lista}))
        Return Mostrado
    End Function

    <Fact>
    Public Sub ElVerificadorMuestraElPrecioDeLaLista()
        ' The cost of 50 matches neither price, so the displayed value can only come from a price
        ' list.
        NuevoArtículo("T6V", 50D)
        ' Impuesto de venta 1: el primer renglón de genimp (tasa 0), así el precio neto es el de la lista.
        Ejecutar("UPDATE invart SET iart_imp_ven=1 WHERE iart_cod='T6V'")
        Ejecutar("INSERT INTO invlispre (ilpr_cod, ilpr_art, ilpr_pre) VALUES (1, 'T6V', 100), (2, 'T6V', 87.5)")
        ' The expected text is built with FormatNumber, so it follows the test machine's culture
        ' instead of a fixed literal.
        Assert.Equal(FormatNumber(100D), PrecioMostrado("T6V"))
        Assert.Equal(FormatNumber(87.5D), PrecioMostrado("T6V", 2))
    End Sub

    ' ---- INVDOC: la pantalla de movimientos se abre desde la ventana principal y corre su carga ----

    ''' <summary>
    ''' INVDOC desde la ventana principal (su dueño, como el menú): la pantalla se muestra y su carga de fondo lee los tipos de
    ''' movimiento; el usuario de prueba no tiene ninguno autorizado en sus acciones especiales, así que avisa y se cierra sola.
    ''' </summary>
    <Fact>
    Public Sub LosMovimientosSinTiposAutorizadosAvisanYSeCierran()
        ' My.MyProject and its Forms property are not visible from the test assembly, so the main
        ' window's default instance is reached by reflection and passed as owner, as the menu
        ' does.
        Dim Proyecto = GetType(Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject")
        Dim Formas = Proyecto.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Dim Principal = CType(Formas.GetType().GetProperty("Principal").GetValue(Formas), Form)
        Dim Avisos As New List(Of String)
        Dim Mostrada = False
        Using Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              If TypeOf Ventana Is ZenriTor.JALRINIX.Formularios.Inventarios.Movimientos Then
                                                  ' Mostrada is latched with OrElse: once the screen
                                                  ' has been seen visible, its later closing cannot
                                                  ' reset the flag.
                                                  Mostrada = Mostrada OrElse Ventana.Visible
                                              ElseIf Ventana.Modal Then
                                                  Avisos.Add(TextosDe(Ventana))
                                                  Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            Cerrador.Start()
            Aplicaciones.EjecutaAplicación("INVDOC", "", Principal)
        End Using
        Assert.True(Mostrada)
        Assert.Single(Avisos)
        Assert.Contains("Sin movimientos autorizados", Avisos(0))
        ' Besides the warning, the screen must be gone from OpenForms, not just hidden.
        Assert.False(Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Inventarios.Movimientos).Any())
    End Sub

    ''' <summary>
    ''' Con la acción especial INVENTARIOS_CONCEPTO_02 de INVDOC (naturalezas hasta la 2, salidas) y la acción Agregar, la carga
    ''' llena la lista de tipos de movimiento con los de invcfgmov y elige el primero; no hay aviso.
    ''' </summary>
    <Fact>
    Public Sub LosMovimientosListanLosTiposAutorizados()
        ' Grants special action INVENTARIOS_CONCEPTO_02 on INVDOC through the user's parameter
        ' string. The constructor builds a new user record for each test, so the grant does not
        ' carry over.
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Parámetros = ";INVDOC=:INVENTARIOS_CONCEPTO_02;"
        Dim Proyecto = GetType(Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject")
        Dim Formas = Proyecto.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)
        Dim Principal = CType(Formas.GetType().GetProperty("Principal").GetValue(Formas), Form)
        Dim Avisos As New List(Of String)
        Dim Tipos As New List(Of String), Límite = Date.Now.AddSeconds(20)
        Using Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              Dim Pantalla = TryCast(Ventana, ZenriTor.JALRINIX.Formularios.Inventarios.Movimientos)
                                              If Pantalla IsNot Nothing Then
                                                  Dim Lista As ComboBox = Control(Pantalla, "cmbTipoRelacionCFDI")
                                                  ' Keeps waiting while the screen is hidden, or while
                                                  ' the list is empty with no warning and time left.
                                                  ' After 20 seconds, or once a warning arrives, it
                                                  ' reads whatever is there, so a failure shows up in
                                                  ' the asserts instead of hanging.
                                                  If Not Pantalla.Visible OrElse (Lista.Items.Count = 0 AndAlso Avisos.Count = 0 AndAlso Date.Now < Límite) Then Continue For
                                                  Cerrador.Stop()
                                                  ' Items are read by late binding through their
                                                  ' Nombre member.
                                                  Tipos.AddRange(Lista.Items.Cast(Of Object).Select(Function(t) CStr(t.Nombre)))
                                                  ' The selected text goes in front, so the expected
                                                  ' "ENTRADA, ENTRADA" is the chosen first item
                                                  ' followed by the first entry of the list.
                                                  Tipos.Insert(0, Lista.Text)
                                                  Pantalla.Dispose()
                                              ElseIf Ventana.Modal Then
                                                  Avisos.Add(TextosDe(Ventana))
                                                  Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            Cerrador.Start()
            Aplicaciones.EjecutaAplicación("INVDOC", "", Principal, ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar)
        End Using
        Assert.Empty(Avisos)
        ' Only the first five are compared, so extra movement types after them do not break the
        ' test.
        Assert.Equal({"ENTRADA", "ENTRADA", "SALIDA", "ENTRADA POR AJUSTE", "SALIDA POR AJUSTE"}, Tipos.Take(5).ToArray())
    End Sub

End Class
