Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports Inv = ZenriTor.JALRINIX.Database.Módulos.Inventarios

''' <summary>
''' Inventarios: artículos y precios (artículos, sus precios, niveles y paquete; márgenes, clasificaciones,
''' tipos de movimiento y las pantallas de esta parte abiertas desde su clave), desde la ventana principal con
''' EjecutaAplicación o como las abre su pantalla, sobre la base de crear-base.sh (MariaDB en 127.0.0.1) y el estado global que
''' llenaría el arranque tras la licencia. Cada prueba crea sus renglones con códigos TA… (listas y tipos 63) y los borra.
''' </summary>
Public Class ArticulosTests

    ''' <summary>Por qué la captura de un artículo nuevo en INVART no se puede hacer como el usuario.</summary>
    Private Const CódigoOculto As String = "Texto oculto: la búsqueda del código (el tecleado, y el propuesto al dejar la caja: la pantalla vuelve a ella y al salir lo busca) corre (Artículos.Proceso, GetRegistro), pero su resultado se mide con CallByName(arg.Resultado, a.ag.hvf) (Artículos.Resultados, GetRegistro): sin el nombre del miembro la llamada falla y la pantalla no pasa a captura."

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Vigencia = Nothing, .EsDemostrativo = True}
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Ejecutar("INSERT IGNORE INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc, Activo) VALUES ('TA', 'CLASIFICACION TA', 0, 0, 1)")
        ' El código que propone la pantalla al agregar (ver ElArtículoSeGuardaDesdeSuPantallaSóloConDescripción).
        Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'TA%' OR ilpr_art LIKE '0000%ijp'")
        Ejecutar("DELETE FROM invexi WHERE iexi_art LIKE 'TA%' OR iexi_art LIKE '0000%ijp'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'TA%' OR iart_cod LIKE '0000%ijp'")
    End Sub

    Private Shared Function Textos(Contenedor As Control) As String
        Return Contenedor.Text & " " & String.Join(" ", Contenedor.Controls.Cast(Of Control).Select(Function(C) Textos(C)))
    End Function

    Private Shared Sub Disparar(Control As Control, Evento As String, Argumento As EventArgs)
        GetType(Control).GetMethod("On" & Evento, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Control, {Argumento})
    End Sub

    ''' <summary>
    ''' Abre INVART desde la ventana principal en la acción de su entrada y, terminada su carga, pulsa F2 (Agregar) y corre Pasos
    ''' sobre la pantalla; los avisos modales se cierran y se guardan en Avisos.
    ''' </summary>
    Private Shared Sub EnArtículos(Pasos As Action(Of ZenriTor.JALRINIX.Formularios.Inventarios.Artículos), Avisos As List(Of String), Optional Diálogo As Func(Of Form, Boolean) = Nothing)
        Dim Proyecto = GetType(Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject")
        Dim Formas = Proyecto.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Dim Principal = CType(Formas.GetType().GetProperty("Principal").GetValue(Formas), Form)
        Dim Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 300}, Cerrador As New Timer With {.Interval = 250}
            ' Los diálogos que abre la pantalla los atiende Diálogo (True: atendido); los demás avisos se cierran.
            AddHandler Cerrador.Tick, Sub()
                                          Cerrador.Stop()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              If Ventana.Modal AndAlso Ventana.Visible AndAlso TypeOf Ventana IsNot ZenriTor.JALRINIX.Formularios.Inventarios.Artículos Then
                                                  If Diálogo IsNot Nothing AndAlso Diálogo(Ventana) Then Continue For
                                                  Avisos.Add(Textos(Ventana))
                                                  Ventana.Close()
                                              End If
                                          Next
                                          Cerrador.Start()
                                      End Sub
            AddHandler Reloj.Tick, Sub()
                                       Reloj.Stop()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Inventarios.Artículos).FirstOrDefault()
                                       If Pantalla Is Nothing Then Return
                                       Try
                                           Dim Agregar As DevComponents.DotNetBar.ButtonItem = Campo(Pantalla, "ctrToolItemNew")
                                           Esperar(Function() Not Campo(Pantalla, "ctrWorker").IsBusy AndAlso Pantalla.Cursor = Cursors.Default AndAlso Agregar.Enabled)
                                           Agregar.PerformClick()
                                           Esperar(Function() Not Campo(Pantalla, "ctrWorker").IsBusy AndAlso Pantalla.Cursor = Cursors.Default)
                                           Pasos(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           If Not Pantalla.IsDisposed Then
                                               Pantalla.DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Leer
                                               Pantalla.Close()
                                           End If
                                       End Try
                                   End Sub
            Cerrador.Start()
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("INVART", "", Principal)
            Esperar(Function() Not Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Inventarios.Artículos).Any())
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
    End Sub

    ''' <summary>Lo que hace el usuario en una caja de búsqueda: teclea el código, la búsqueda le devuelve el registro y sale de ella.</summary>
    Private Shared Sub Elegir(Caja As ZenriTor.Core.Forms.Controles.SearchTextBoxX, Registro As Object)
        Caja.Text = CStr(CallByName(Registro, "Código", CallType.Get))
        Caja.RegistroSeleccionado = Registro
        Disparar(Caja, "Validated", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Agregar desde INVART: la caja del código, vacía, se deja y la pantalla propone el código (el siguiente sale de leer el
    ''' último artículo, que lee sus parámetros especiales, texto oculto: propone su código por omisión, ceros y el nombre del
    ''' accesor oculto); luego se eligen clasificación y claves SAT y se capturan unidades, factor y costo, sin descripción.
    ''' </summary>
    Private Shared Function Capturar(Pantalla As Form) As String
        Dim C = Function(Nombre As String) Campo(Pantalla, Nombre)
        Dim Código As String
        Dim Caja = C("TextBoxTratoEspecial")
        Caja.Text = ""
        Disparar(Caja, "Leave", EventArgs.Empty)
        Esperar(Function() Caja.Text.Trim().Length > 0 AndAlso C("ctrTextBoxDescripción").Enabled AndAlso Pantalla.Cursor = Cursors.Default)
        Código = Caja.Text
        Elegir(C("ctrTextBoxClaveServicio"), New Inv.Clasificaciones.Registro With {.Código = "TA", .Nombre = "CLASIFICACION TA"})
        Elegir(C("TextBoxClaveUnidadSat"), New ZenriTor.JALRINIX.Database.Módulos.Sat.Unidad.Registro With {.Código = "H87"})
        Elegir(C("ctrTextBoxClaveProductoServicio"), New ZenriTor.JALRINIX.Database.Módulos.Sat.Producto.Registro With {.Código = "01010101"})
        C("ctrLabel3A").Text = "CAJA"
        C("ctrLabel1A").Text = "PZA"
        C("ctrLabel9").Value = 12
        C("ctrTextBoxLote").Value = 120
        Return Código
    End Function

    ''' <summary>
    ''' INVART, agregar: un código nuevo tecleado en la caja del código, al dejarla, se busca (no existe) y la pantalla pasa a
    ''' captura con ese código.
    ''' </summary>
    <Fact(Skip:=CódigoOculto)>
    Public Sub UnCódigoNuevoTecleadoPasaACaptura()
        Dim Avisos As New List(Of String)
        Dim Descripción = False, Código = ""
        EnArtículos(Sub(Pantalla)
                        Dim Caja = Campo(Pantalla, "TextBoxTratoEspecial")
                        Caja.Text = "TANUEVO"
                        Disparar(Caja, "Leave", EventArgs.Empty)
                        Esperar(Function() Campo(Pantalla, "ctrTextBoxDescripción").Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                        Descripción = Campo(Pantalla, "ctrTextBoxDescripción").Enabled
                        Código = Caja.Text
                    End Sub, Avisos)
        Assert.Empty(Avisos)
        Assert.True(Descripción)
        Assert.Equal("TANUEVO", Código)
    End Sub

    ''' <summary>
    ''' INVART, agregar: la pantalla propone el código y pasa a captura; con clasificación, unidades y claves SAT elegidas pero
    ''' sin descripción no deja grabar; con descripción, Aceptar graba el artículo.
    ''' </summary>
    <Fact(Skip:=CódigoOculto)>
    Public Sub ElArtículoSeGuardaDesdeSuPantallaSóloConDescripción()
        Dim Avisos As New List(Of String)
        Dim Código = "", SinDescripción = True, ConEspacios = True, ConDescripción = False
        EnArtículos(Sub(Pantalla)
                        Dim C = Function(Nombre As String) Campo(Pantalla, Nombre)
                        Código = Capturar(Pantalla)
                        SinDescripción = C("ctrButtonAceptar").Enabled
                        C("ctrTextBoxDescripción").Text = "   "
                        ConEspacios = C("ctrButtonAceptar").Enabled
                        C("ctrTextBoxDescripción").Text = "ARTICULO TA"
                        ConDescripción = C("ctrButtonAceptar").Enabled
                        C("ctrButtonAceptar").PerformClick()
                        ' Grabado, la pantalla vuelve a esperar un código.
                        Esperar(Function() Not C("ctrTextBoxDescripción").Enabled AndAlso Not C("ctrWorker").IsBusy)
                    End Sub, Avisos)
        Assert.False(SinDescripción)
        Assert.False(ConEspacios)
        Assert.True(ConDescripción, String.Join(" | ", Avisos))
        Assert.Equal("ARTICULO TA", CStr(Ejecutar("SELECT iart_nom FROM invart WHERE iart_cod=@p0", Código)))
        Assert.Equal("TA|CAJA|PZA|12.000000|120.000000|H87|01010101", CStr(Ejecutar("SELECT CONCAT_WS('|', iart_clf, iart_uni_com, iart_uni_ven, iart_fac_con, iart_cos, iart_sat_uni, iart_sat_pro) FROM invart WHERE iart_cod=@p0", Código)))
    End Sub

    ''' <summary>
    ''' INVART, agregar con sus botones: el de precios (INVARTPRE) abre la lista de precios del artículo nuevo y el de niveles
    ''' (INVARTSUC) sus niveles; lo capturado se graba con el artículo, con su código.
    ''' </summary>
    <Fact(Skip:=CódigoOculto)>
    Public Sub ElArtículoNuevoGrabaSusPreciosPorListaYSusNiveles()
        Ejecutar("INSERT IGNORE INTO invlisprenam (ilpn_cod, ilpn_nom, ilpn_mar, ilpn_tip) VALUES (1, 'LISTA 1', 0, 0), (63, 'LISTA TA', 0, 0)")
        Dim Avisos As New List(Of String), Diálogos As New List(Of String)
        Dim Código = ""
        EnArtículos(Sub(Pantalla)
                        Dim C = Function(Nombre As String) Campo(Pantalla, Nombre)
                        Código = Capturar(Pantalla)
                        C("ctrTextBoxDescripción").Text = "ARTICULO TA PRECIOS"
                        C("ctrButtonActualizarPrecios").PerformClick()
                        C("ctrButtonVaciar").PerformClick()
                        C("ctrButtonAceptar").PerformClick()
                        Esperar(Function() Not C("ctrTextBoxDescripción").Enabled AndAlso Not C("ctrWorker").IsBusy)
                    End Sub, Avisos,
                    Function(Ventana)
                        Dim Guardar As Object = Campo(Ventana, "ctrGuardar")
                        If TypeOf Ventana Is ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.ListaDePrecios Then
                            Dim Listado = CType(Campo(Ventana, "ctrListado"), DevComponents.AdvTree.AdvTree)
                            Esperar(Function() Listado.Nodes.Count > 0 AndAlso Ventana.Cursor = Cursors.Default)
                            For Each Nodo As DevComponents.AdvTree.Node In Listado.Nodes
                                Select Case CType(Nodo.Tag, Inv.ListaDePrecios.Nombres.Registro).Código
                                    Case 1 : Nodo.Cells(1).Text = "150"
                                    Case 63 : Nodo.Cells(1).Text = "135"
                                End Select
                            Next
                        ElseIf TypeOf Ventana Is ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.Niveles Then
                            Esperar(Function() Ventana.Cursor = Cursors.Default)
                            Campo(Ventana, "ctrExistenciaMínima").Value = 2
                            Campo(Ventana, "ctrExistenciaMáxima").Value = 20
                        Else
                            Return False
                        End If
                        Diálogos.Add(Ventana.GetType().Name)
                        Guardar.PerformClick()
                        Esperar(Function() Ventana.DialogResult = DialogResult.Yes)
                        Return True
                    End Function)
        Assert.Equal({"ListaDePrecios", "Niveles"}, Diálogos.ToArray())
        Assert.Equal("ARTICULO TA PRECIOS", CStr(Ejecutar("SELECT iart_nom FROM invart WHERE iart_cod=@p0", Código)))
        Assert.Equal(150D, CDec(Ejecutar("SELECT ilpr_pre FROM invlispre WHERE ilpr_cod=1 AND ilpr_art=@p0", Código)))
        Assert.Equal(135D, CDec(Ejecutar("SELECT ilpr_pre FROM invlispre WHERE ilpr_cod=63 AND ilpr_art=@p0", Código)))
        Assert.Equal("2.000000|20.000000", CStr(Ejecutar("SELECT CONCAT_WS('|', iexi_min, iexi_max) FROM invexi WHERE iexi_suc='01' AND iexi_art=@p0", Código)))
    End Sub

    ''' <summary>
    ''' Existencias de un paquete: el paquete no lleva existencia propia, la llevan sus componentes; la captura del paquete
    ''' (INVARTKIT, como la abre Artículos en edición) rechaza, con un aviso, el paquete mismo y un artículo sin control de
    ''' existencias, y acepta uno que la controla.
    ''' </summary>
    <Fact>
    Public Sub ElPaqueteSóloAceptaComponentesConControlDeExistencias()
        Dim Paquete As New Inv.Artículos.Registro With {.Código = "TAK", .Nombre = "PAQUETE TA", .EsKit = True}
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Artículo.Paquete With {
            .objRegistro = Paquete, .ClaveAutorizada = "INVARTKIT", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Edición}
        Dim Avisos As New List(Of String)
        Using Cerrador As New Timer With {.Interval = 200}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              If Ventana.Modal AndAlso Ventana.Visible Then
                                                  Avisos.Add(Textos(Ventana))
                                                  Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            Cerrador.Start()
            Try
                Pantalla.Show()
                Dim Artículo = CType(Campo(Pantalla, "ctrArtículo"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
                Esperar(Function() Artículo.Enabled)
                For Each Componente In {Paquete,
                                        New Inv.Artículos.Registro With {.Código = "TAS", .Nombre = "SIN EXISTENCIAS", .UnidadDeVenta = "PZA", .ControlDeExistencias = False},
                                        New Inv.Artículos.Registro With {.Código = "TAC", .Nombre = "CON EXISTENCIAS", .UnidadDeVenta = "PZA", .ControlDeExistencias = True}}
                    ' El código tecleado y el artículo que devuelve su búsqueda.
                    Artículo.Text = Componente.Código
                    Artículo.MostrarBusquedaDeRegistros(New List(Of Inv.Artículos.Registro) From {Componente}, {"Código", "Nombre"}, {100, 300})
                Next
                Dim Renglones = CType(Campo(Pantalla, "ctrCaptureGrid"), DevComponents.AdvTree.AdvTree).Nodes
                Assert.Equal(2, Avisos.Count)
                Assert.Equal(1, Renglones.Count)
                Assert.Equal("TAC", Renglones(0).Cells(2).Text)
            Finally
                Pantalla.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Abre la clave del menú desde la ventana principal con EjecutaAplicación (diálogo modal) y, mostrada la pantalla
    ''' (clase Tipo), espera a que termine su carga, corre Pasos sobre ella y devuelve si seguía abierta; los otros modales se
    ''' cierran (Avisos).
    ''' </summary>
    Private Shared Function SeAbreDesdeSuClave(Clave As String, Tipo As String, Avisos As List(Of String), Optional Pasos As Action(Of Form) = Nothing) As Boolean
        Dim Proyecto = GetType(Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject")
        Dim Formas = Proyecto.GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Dim Principal = CType(Formas.GetType().GetProperty("Principal").GetValue(Formas), Form)
        Dim Abierta = False, Límite = Date.Now.AddSeconds(20), Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 250}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana.GetType().FullName = "ZenriTor.JALRINIX." & Tipo Then
                                               If Not Ventana.Visible Then Continue For
                                               Reloj.Stop()
                                               Esperar(Function() Ventana.IsDisposed OrElse (Ventana.Cursor = Cursors.Default AndAlso Not Application.OpenForms.Cast(Of Form).Any(Function(V) V.Modal AndAlso V IsNot Ventana AndAlso V.Visible)))
                                               Threading.Thread.Sleep(300)
                                               Application.DoEvents()
                                               Abierta = Not Ventana.IsDisposed AndAlso Ventana.Visible
                                               Try
                                                   If Abierta AndAlso Pasos IsNot Nothing Then Pasos(Ventana)
                                               Catch ex As Exception
                                                   Falla = ex
                                               End Try
                                               If Not Ventana.IsDisposed AndAlso Ventana.Visible Then Ventana.DialogResult = DialogResult.Cancel
                                           ElseIf Ventana.Modal AndAlso Ventana.Visible Then
                                               Avisos.Add(Textos(Ventana))
                                               Ventana.Close()
                                           End If
                                       Next
                                       If Date.Now > Límite Then Reloj.Stop()
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación(Clave, "", Principal)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return Abierta
    End Function

    ''' <summary>
    ''' Las pantallas de esta parte cuyas pruebas de trabajo las crean directamente se abren también desde su clave del menú
    ''' (EjecutaAplicación, como el menú): cambio de precios, clasificaciones, descuentos y parámetros; terminan su carga sin avisos.
    ''' </summary>
    <Fact>
    Public Sub LasPantallasSeAbrenDesdeSuClaveDelMenú()
        For Each Clave In {"TOOLUTIINVPRE|Formularios.Herramientas.CambioDePrecios", "INVCLF|Formularios.Inventarios.Clasificaciones",
                           "INVDESC|Formularios.Inventarios.Descuentos", "INVCFGPAR|Formularios.Inventarios.Configuración.Parámetros"}
            Dim Avisos As New List(Of String)
            Assert.True(SeAbreDesdeSuClave(Clave.Split("|"c)(0), Clave.Split("|"c)(1), Avisos), Clave & ": " & String.Join(" | ", Avisos))
            Assert.True(Avisos.Count = 0, Clave & ": " & String.Join(" | ", Avisos))
        Next
    End Sub

    ''' <summary>
    ''' INVCFGMOV: el nombre de un tipo de movimiento se cambia en su renglón y se graba; el botón Guardar está disponible tras
    ''' teclear.
    ''' </summary>
    <Fact>
    Public Sub LosTiposDeMovimientoSeRenombranDesdeSuMenú()
        Ejecutar("DELETE FROM invcfgmov WHERE icm_cod=63")
        Ejecutar("INSERT INTO invcfgmov (icm_cod, icm_nom, icm_abr, icm_tip, icm_rep) VALUES (63, 'TA MOVIMIENTO', 'TA', 1, 0)")
        Dim Avisos As New List(Of String)
        Dim Guardar = False, Cerrada As DialogResult = DialogResult.None
        Try
            SeAbreDesdeSuClave("INVCFGMOV", "Formularios.Inventarios.Configuración.Movimientos", Avisos,
                               Sub(Pantalla)
                                   Dim Listado = CType(Campo(Pantalla, "ctrListado"), ListView)
                                   Listado.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "63").Selected = True
                                   Campo(Pantalla, "ctrNombre").Text = "TA RENOMBRADO"
                                   Guardar = Campo(Pantalla, "ctrGuardar").Enabled
                                   Campo(Pantalla, "ctrGuardar").PerformClick()
                                   Esperar(Function() Pantalla.DialogResult <> DialogResult.None)
                                   Cerrada = Pantalla.DialogResult
                               End Sub)
            Assert.True(Guardar)
            Assert.Equal(DialogResult.Yes, Cerrada)
            Assert.Equal("TA RENOMBRADO", CStr(Ejecutar("SELECT icm_nom FROM invcfgmov WHERE icm_cod=63")))
            Assert.Equal("ENTRADA", CStr(Ejecutar("SELECT icm_nom FROM invcfgmov WHERE icm_cod=1")))
        Finally
            Ejecutar("DELETE FROM invcfgmov WHERE icm_cod=63")
        End Try
    End Sub

    ''' <summary>
    ''' Márgenes (INVCLFMAR, como la abre Clasificaciones en Cambiar): el margen de la clasificación por lista se graba con su
    ''' tipo, y al volver a abrirla se muestra el grabado.
    ''' </summary>
    <Fact>
    Public Sub LosMárgenesDeUnaClasificaciónSeGrabanPorLista()
        Ejecutar("INSERT IGNORE INTO invlisprenam (ilpn_cod, ilpn_nom, ilpn_mar, ilpn_tip) VALUES (1, 'LISTA 1', 0, 0)")
        Ejecutar("DELETE FROM invlismar WHERE ilm_cod='TA'")
        Dim Margen = ""
        Dim Avisos As New List(Of String)
        Dim Cerrador As New Timer With {.Interval = 200}
        AddHandler Cerrador.Tick, Sub()
                                      For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          If Ventana.Modal AndAlso Ventana.Visible Then
                                              Avisos.Add(Textos(Ventana))
                                              Ventana.Close()
                                          End If
                                      Next
                                  End Sub
        Cerrador.Start()
        Try
            For Each Paso In {1, 2}
                Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.ListaDeMárgenes With {
                    .objRegistro = New Inv.Clasificaciones.Registro With {.Código = "TA", .Nombre = "CLASIFICACION TA"}, ._Catálogo = "Clasificación",
                    .ClaveAutorizada = "INVCLFMAR", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Cambiar}
                Try
                    Pantalla.Show()
                    Dim Listado = CType(Campo(Pantalla, "ctrListado"), DevComponents.AdvTree.AdvTree)
                    Esperar(Function() Listado.Nodes.Count > 0 AndAlso Pantalla.Cursor = Cursors.Default)
                    Dim Lista1 = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Single(Function(n) CType(n.Tag, Inv.ListaDePrecios.Nombres.Registro).Código = 1)
                    If Paso = 1 Then
                        ' 20 como importe en la lista 1.
                        Lista1.Cells(1).Text = "20"
                        CType(Lista1.Cells(2).HostedControl, ComboBox).SelectedIndex = 1
                        Campo(Pantalla, "ctrGuardar").PerformClick()
                        Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
                    Else
                        Margen = CDbl(Lista1.Cells(1).Text) & "|" & CType(Lista1.Cells(2).HostedControl, ComboBox).SelectedIndex
                    End If
                Finally
                    Pantalla.Dispose()
                End Try
            Next
            Assert.Equal("20.000000|1", CStr(Ejecutar("SELECT CONCAT_WS('|', ilm_mar, ilm_tip) FROM invlismar WHERE ilm_lis=1 AND ilm_cat='Clasificación' AND ilm_cod='TA'")))
            Assert.Equal("20|1", Margen)
            Assert.Empty(Avisos)
        Finally
            Cerrador.Dispose()
            Ejecutar("DELETE FROM invlismar WHERE ilm_cod='TA'")
        End Try
    End Sub

    ''' <summary>
    ''' INVCLF en Cambiar (la acción de editar del menú): el código tecleado se busca, la clasificación se carga, su nombre se
    ''' cambia y se graba; el botón de márgenes se ofrece con ella.
    ''' </summary>
    <Fact>
    Public Sub UnaClasificaciónSeModificaDesdeSuPantalla()
        Ejecutar("DELETE FROM invclf WHERE iclf_cod='TAZ9'")
        Ejecutar("INSERT INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc, Activo) VALUES ('TAZ9', 'CLASIFICACION DE PRUEBA TAZ9', 3, 0, 1)")
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Clasificaciones With {
            .ClaveAutorizada = "INVCLF", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Cambiar}
        Try
            Pantalla.Show()
            Dim Código = CType(Campo(Pantalla, "ctrCódigo"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
            Dim Nombre = CType(Campo(Pantalla, "ctrNombre"), Control)
            Esperar(Function() Código.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
            Código.Text = "TAZ9"
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Assert.Equal("CLASIFICACION DE PRUEBA TAZ9", Nombre.Text)
            Assert.True(CType(Campo(Pantalla, "ctrToolMárgenes"), Control).Enabled)
            Nombre.Text = "CLASIFICACION TAZ9 CAMBIADA"
            Campo(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() Código.Enabled AndAlso Not Nombre.Enabled)
            Assert.Equal("CLASIFICACION TAZ9 CAMBIADA|3", CStr(Ejecutar("SELECT CONCAT_WS('|', iclf_nom, iclf_dia_gar) FROM invclf WHERE iclf_cod='TAZ9'")))
        Finally
            Pantalla.Dispose()
            Ejecutar("DELETE FROM invclf WHERE iclf_cod='TAZ9'")
        End Try
    End Sub

End Class
