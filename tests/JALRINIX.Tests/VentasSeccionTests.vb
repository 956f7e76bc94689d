Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Forms.Templates

''' <summary>
''' Sección de Ventas: pantallas abiertas desde su clave del menú con
''' EjecutaAplicación, sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1) y el estado
''' global que llenaría el arranque tras la licencia. Cada prueba crea sus propias filas (códigos T7…).
''' </summary>
<Collection("Vendedores")>
Public Class VentasSeccionTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad = "zenritor"
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Ejecutar("DELETE FROM venven WHERE vven_cod LIKE 'T7V%'")
        Ejecutar("DELETE FROM vencfgtip WHERE vct_cod LIKE 'T7T%'")
        Ejecutar("DELETE FROM vencfggir WHERE vcg_cod LIKE 'T7G%'")
    End Sub

    Private Shared Iterator Function BotonesDe(Raíz As Control) As IEnumerable(Of IButtonControl)
        For Each Hijo As Control In Raíz.Controls
            If TypeOf Hijo Is IButtonControl Then Yield CType(Hijo, IButtonControl)
            For Each Botón In BotonesDe(Hijo)
                Yield Botón
            Next
        Next
    End Function

    ' Abre la clave como su entrada del menú (modal), en la acción dada, y corre Pasos sobre la pantalla T;
    ' cada aviso modal se acepta (Sí) o se cierra. Devuelve cuántos avisos se aceptaron con Sí.
    Private Shared Function ConPantalla(Of T As Form)(Clave As String, Acción As CatalogForm.DatabaseAcciónEnum, Pasos As Action(Of T)) As Integer
        Dim Síes As Integer = 0
        Dim Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 300}, Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              If TypeOf Ventana Is ZenriTor.Core.Forms.Templates.SearchResultForm Then
                                                  ' La lista de búsqueda: se elige el primer renglón.
                                                  Dim Listado = Ventana.GetType.GetProperty("ctrListado", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Ventana)
                                                  If Listado.Nodes.Count > 0 Then Listado.SelectedNode = Listado.Nodes(0)
                                                  Ventana.GetType.GetProperty("ctrSeleccionar", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Ventana).PerformClick()
                                              ElseIf Ventana.Modal AndAlso TypeOf Ventana IsNot T Then
                                                  Dim Sí = BotonesDe(Ventana).FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                                  If Sí IsNot Nothing Then Síes += 1 : Sí.PerformClick() Else Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of T).SingleOrDefault()
                                       If Pantalla Is Nothing OrElse Not Pantalla.Visible Then Exit Sub
                                       Reloj.Stop()
                                       Try
                                           Pasos(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           If Not Pantalla.IsDisposed Then
                                               CType(CObj(Pantalla), CatalogForm).DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ninguna
                                               Pantalla.Close()
                                           End If
                                       End Try
                                   End Sub
            Cerrador.Start()
            Reloj.Start()
            Aplicaciones.EjecutaAplicación(Clave, CatálogoDatabaseAction:=Acción)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return Síes
    End Function

    ' El trabajo de fondo de la pantalla (miembro Friend: por reflexión).
    Private Shared Function Ocupada(Pantalla As Form) As Boolean
        Dim Trabajo = Pantalla.GetType.GetProperty("ctrBackgroundWorker", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
        Return CType(Trabajo, ComponentModel.BackgroundWorker).IsBusy
    End Function

    ' Vendedores: teclea el código y pulsa su botón (alta: se comprueba libre; edición/baja: se busca).
    Private Shared Sub CódigoDeVendedor(Pantalla As Form, Código As String)
        Dim Caja = Control(Pantalla, "ctrNombreSearchTextBox")
        Esperar(Function() Caja.Enabled AndAlso Not Ocupada(Pantalla))
        Caja.Text = Código
        Caja.PerformButtonCustomClick()
    End Sub

    ''' <summary>
    ''' VENVEN: dos vendedores se dan de alta (código tecleado, nombre, calle), uno se halla por su código en
    ''' Modificar y se renombra, y el otro se halla por su nombre en Eliminar y se borra tras el Sí del aviso.
    ''' </summary>
    <Fact>
    Public Sub UnVendedorSeCreaSeEditaSeHallaYSeElimina()
        Dim Uno = "T7V" & (Date.Now.Ticks Mod 1000000).ToString("000000"), Dos = Uno & "B"
        Try
            ConPantalla(Of ZenriTor.JALRINIX.Formularios.Ventas.Vendedores)("VENVEN", CatalogForm.DatabaseAcciónEnum.Agregar,
                Sub(Pantalla)
                    For Each Par In {({Uno, "VENDEDOR T7 UNO"}), ({Dos, "VENDEDOR T7 DOS"})}
                        Dim Nombre = Control(Pantalla, "ctrNotasTextBox")
                        CódigoDeVendedor(Pantalla, Par(0))
                        Esperar(Function() Nombre.Enabled)
                        Nombre.Text = Par(1)
                        Control(Pantalla, "ctrCódigoPostalTextBox1").Text = "CALLE 7"
                        Assert.True(Control(Pantalla, "ctrAceptarControlesTextBoxX").Enabled)
                        Control(Pantalla, "ctrAceptarControlesTextBoxX").PerformClick()
                        Esperar(Function() CLng(Ejecutar("SELECT COUNT(*) FROM venven WHERE vven_cod=@p0", Par(0))) = 1)
                    Next
                End Sub)
            Assert.Equal("VENDEDOR T7 UNO", Ejecutar("SELECT vven_nom FROM venven WHERE vven_cod=@p0", Uno))
            Assert.Equal("CALLE 7", Ejecutar("SELECT vven_cal FROM venven WHERE vven_cod=@p0", Dos))
            ' Modificar: el código tecleado se halla, sus datos se muestran y el nombre cambiado se guarda.
            ConPantalla(Of ZenriTor.JALRINIX.Formularios.Ventas.Vendedores)("VENVEN", CatalogForm.DatabaseAcciónEnum.Modificar,
                Sub(Pantalla)
                    Dim Nombre = Control(Pantalla, "ctrNotasTextBox")
                    CódigoDeVendedor(Pantalla, Uno)
                    Esperar(Function() Nombre.Enabled)
                    Assert.Equal("VENDEDOR T7 UNO", Nombre.Text)
                    Assert.Equal("CALLE 7", Control(Pantalla, "ctrCódigoPostalTextBox1").Text)
                    Nombre.Text = "VENDEDOR T7 EDITADO"
                    Control(Pantalla, "ctrAceptarControlesTextBoxX").PerformClick()
                    Esperar(Function() "VENDEDOR T7 EDITADO".Equals(Ejecutar("SELECT vven_nom FROM venven WHERE vven_cod=@p0", Uno)))
                End Sub)
            Assert.Equal("VENDEDOR T7 EDITADO", Ejecutar("SELECT vven_nom FROM venven WHERE vven_cod=@p0", Uno))
            ' Eliminar: el segundo se halla por el final de su nombre (la lista de búsqueda lo muestra y se elige) y,
            ' con el Sí del aviso, se borra; el primero queda.
            Dim Síes = ConPantalla(Of ZenriTor.JALRINIX.Formularios.Ventas.Vendedores)("VENVEN", CatalogForm.DatabaseAcciónEnum.Eliminar,
                Sub(Pantalla)
                    CódigoDeVendedor(Pantalla, "T7 DOS")
                    Esperar(Function() CLng(Ejecutar("SELECT COUNT(*) FROM venven WHERE vven_cod=@p0", Dos)) = 0)
                    Esperar(Function() Pantalla.IsDisposed OrElse Not Ocupada(Pantalla))
                End Sub)
            Assert.True(Síes >= 1)
            Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM venven WHERE vven_cod=@p0", Dos)))
            Assert.Equal(1L, CLng(Ejecutar("SELECT COUNT(*) FROM venven WHERE vven_cod=@p0", Uno)))
        Finally
            Ejecutar("DELETE FROM venven WHERE vven_cod IN (@p0,@p1)", Uno, Dos)
        End Try
    End Sub

    ' Como al teclear: el texto cambia marcado como modificado por el usuario.
    Private Shared Sub Escribir(Caja As Object, Texto As String)
        Caja.Modificado = True
        Caja.SelectAll()
        Caja.SelectedText = Texto
        Caja.Modificado = True
    End Sub

    ' Tipos de cliente / giros: código tecleado en Agregar, nombre y Guardar.
    Private Sub AltaEnCatálogo(Of T As Form)(Clave As String, Código As String, Nombre As String, Consulta As String)
        ConPantalla(Of T)(Clave, CatalogForm.DatabaseAcciónEnum.Agregar,
            Sub(Pantalla)
                Dim CajaCódigo = Control(Pantalla, "ctrCódigo"), CajaNombre = Control(Pantalla, "ctrNombre")
                Esperar(Function() CajaCódigo.Enabled)
                CajaCódigo.Text = Código
                CajaCódigo.PerformButtonCustomClick()
                Esperar(Function() CajaNombre.Enabled)
                Assert.True(CajaNombre.Enabled)
                Escribir(CajaNombre, "   ")
                Assert.False(Control(Pantalla, "ctrGuardar").Enabled)
                Escribir(CajaNombre, Nombre)
                Assert.True(Control(Pantalla, "ctrGuardar").Enabled)
                Control(Pantalla, "ctrGuardar").PerformClick()
                Esperar(Function() Nombre.Equals(Ejecutar(Consulta, Código)) AndAlso Not Ocupada(Pantalla))
            End Sub)
    End Sub

    ''' <summary>
    ''' VENCFGTIP, VENCFGGIR y VENCFGMOV desde su clave del menú: un tipo de cliente y un giro se dan de alta (sin
    ''' nombre no se puede guardar), y en la lista de tipos de movimiento un tipo propio se renombra y se guarda.
    ''' </summary>
    <Fact>
    Public Sub LaConfiguraciónDeVentasDaDeAltaTiposGirosYTiposDeMovimiento()
        Dim Sufijo = (Date.Now.Ticks Mod 10000000).ToString("0000000")
        Ejecutar("REPLACE INTO vencfgmov (vcm_cod,vcm_nom,vcm_abr,vcm_tip,vcm_rep) VALUES (97,'MOVIMIENTO T7','T7',1,0)")
        Try
            AltaEnCatálogo(Of ZenriTor.JALRINIX.Formularios.Ventas.Configuración.Tipos)("VENCFGTIP", "T7T" & Sufijo, "TIPO T7", "SELECT vct_nom FROM vencfgtip WHERE vct_cod=@p0")
            Assert.Equal("TIPO T7", Ejecutar("SELECT vct_nom FROM vencfgtip WHERE vct_cod=@p0", "T7T" & Sufijo))
            AltaEnCatálogo(Of ZenriTor.JALRINIX.Formularios.Ventas.Configuración.Giros)("VENCFGGIR", "T7G" & Sufijo, "GIRO T7", "SELECT vcg_nom FROM vencfggir WHERE vcg_cod=@p0")
            Assert.Equal("GIRO T7", Ejecutar("SELECT vcg_nom FROM vencfggir WHERE vcg_cod=@p0", "T7G" & Sufijo))
            ' Tipos de movimiento: la lista se carga, el renglón 97 se elige, se renombra y Guardar lo escribe.
            ConPantalla(Of ZenriTor.JALRINIX.Formularios.Ventas.Configuración.Movimientos)("VENCFGMOV", CatalogForm.DatabaseAcciónEnum.Ninguna,
                Sub(Pantalla)
                    Dim Listado As ListView = Control(Pantalla, "ctrListado")
                    Esperar(Function() Listado.Enabled AndAlso Listado.Items.Count > 0)
                    Dim Renglón = Listado.Items.Cast(Of ListViewItem).Single(Function(R) CObj(R.Tag).Código = 97)
                    Renglón.Selected = True
                    Escribir(Control(Pantalla, "ctrNombre"), "MOVIMIENTO T7 EDITADO")
                    Escribir(Control(Pantalla, "ctrAbreviatura"), "T7E")
                    Control(Pantalla, "ctrGuardar").PerformClick()
                    Esperar(Function() "T7E".Equals(Ejecutar("SELECT vcm_abr FROM vencfgmov WHERE vcm_cod=97")))
                End Sub)
            Assert.Equal("MOVIMIENTO T7 EDITADO", Ejecutar("SELECT vcm_nom FROM vencfgmov WHERE vcm_cod=97"))
            Assert.Equal("T7E", Ejecutar("SELECT vcm_abr FROM vencfgmov WHERE vcm_cod=97"))
        Finally
            Ejecutar("DELETE FROM vencfgmov WHERE vcm_cod=97")
            Ejecutar("DELETE FROM vencfgtip WHERE vct_cod=@p0", "T7T" & Sufijo)
            Ejecutar("DELETE FROM vencfggir WHERE vcg_cod=@p0", "T7G" & Sufijo)
        End Try
    End Sub

    ''' <summary>
    ''' Renglón de aplicación de un pago (Controles/AplicaciónPagos, el que Aplicaciones pone por documento): el importe
    ''' aplicado no pasa del saldo del documento; tecleado de más queda en el saldo, y si el saldo baja después, al
    ''' dejar el importe se recorta al saldo nuevo. Un importe menor se respeta.
    ''' </summary>
    <Fact>
    Public Sub UnPagoMayorQueElSaldoDelDocumentoSeRecortaAlSaldo()
        Using Ventana As New Form, Renglón As New ZenriTor.JALRINIX.Controles.AplicaciónPagos, Otro As New TextBox
            Ventana.Controls.Add(Renglón)
            Ventana.Controls.Add(Otro)
            Otro.Top = Renglón.Bottom + 5
            Ventana.Show()
            Dim Saldo As DevComponents.Editors.DoubleInput = Renglón.Controls.Find("ctrSaldo", True).Single()
            Dim Importe As DevComponents.Editors.DoubleInput = Renglón.Controls.Find("ctrImporte", True).Single()
            Saldo.Value = 100
            Importe.Text = "150"
            Assert.Equal(100.0, Importe.Value)
            Importe.Text = "60"
            Assert.Equal(60.0, Importe.Value)
            ' El saldo baja a 50 con 60 ya puestos: al dejar el importe queda en 50.
            Importe.Focus()
            Application.DoEvents()
            Saldo.Value = 50
            Otro.Focus()
            Application.DoEvents()
            Assert.Equal(50.0, Importe.Value)
        End Using
    End Sub

    ''' <summary>
    ''' Auxiliar de Ventas (REPFILTRO del módulo de ventas, tipo Auxiliar, como lo abre un reporte): con el código del cliente
    ''' y el periodo, lo devuelto arma una consulta que corre en MariaDB y lista el cargo y el pago del cliente (activos, de
    ''' la sucursal de trabajo), con su saldo, y no los documentos de otro cliente.
    ''' </summary>
    <Fact>
    Public Sub ElAuxiliarDeVentasListaElDocumentoYElPagoDelCliente()
        Dim Activo = ZenriTor.JALRINIX.Módulos.Constantes.EstatusActivo
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES ('T7VA', 'CLIENTE T7VA', 'XAXX010101000', '01', '01', '616')")
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (7,'NOTA DE CARGO','CAR',1,0),(5,'PAGO','PAG',2,0)")
        Ejecutar("DELETE FROM vendoc WHERE vdoc_fol LIKE 'T7VA%'")
        Ejecutar("INSERT INTO vendoc (vdoc_suc,vdoc_tip,vdoc_fol,vdoc_cli,vdoc_fch,vdoc_sta,vdoc_tot,vdoc_sal) VALUES " &
                 "('01',7,'T7VA1','T7VA',NOW(),@p0,116,66),('01',2,'T7VA2','T7VA',NOW(),@p0,50,0),('01',7,'T7VA3','PUBLICO',NOW(),@p0,10,10)", Activo)
        Try
            Dim Resultado As Aplicaciones.FiltrosReturn = Nothing
            Using Reloj As New Timer With {.Interval = 300}
                AddHandler Reloj.Tick, Sub()
                                           Dim Filtro = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Filtros.Ventas.Auxiliar).SingleOrDefault()
                                           If Filtro Is Nothing OrElse Not Filtro.Visible Then Exit Sub
                                           Reloj.Stop()
                                           Dim Cliente As Control = Control(Filtro, "ctrDelRegistro")
                                           Cliente.Focus()
                                           Application.DoEvents()
                                           Cliente.Text = "T7VA"
                                           Control(Filtro, "ctrAceptar").PerformClick()
                                           If Filtro.Visible Then Filtro.Close()
                                       End Sub
                Reloj.Start()
                Resultado = Aplicaciones.EjecutaAplicación("REPFILTRO", Referencias:=New Aplicaciones.Referencias With {
                    .Objeto = ZenriTor.JALRINIX.Módulos.Constantes.MóduloVentas, .ObjetoAdicional = ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoReportesYConsultasVentasEnum.Auxiliar})
            End Using
            Assert.Equal("T7VA", Resultado.RegistroInicial)
            Dim Sentencia = ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Resultado.ConsultaSql, Resultado.Parámetros)
            Dim Tabla = ZenriTor.Core.Database.Funciones.EjecutarConsulta(Cadena, Sentencia)
            Dim Folios = Tabla.Rows.Cast(Of DataRow).Select(Function(R) R("Documento_Folio").ToString).OrderBy(Function(F) F).ToArray()
            Assert.Equal({"T7VA1", "T7VA2"}, Folios)
            Assert.Equal(116D, CDec(Tabla.Select("Documento_Folio='T7VA1'")(0)("Documento_Total")))
            Assert.Equal("PAGO", Tabla.Select("Documento_Folio='T7VA2'")(0)("Documento_TipoNombre").ToString)
        Finally
            Ejecutar("DELETE FROM vendoc WHERE vdoc_fol LIKE 'T7VA%'")
            Ejecutar("DELETE FROM vencli WHERE vcli_cod='T7VA'")
        End Try
    End Sub

    ''' <summary>
    ''' Auxiliar de Ventas con el botón Día: el periodo empieza a la medianoche de hoy, así que el cargo del cliente de hoy
    ''' a las 00:00 entra en la consulta.
    ''' </summary>
    <Fact>
    Public Sub ElAuxiliarDeVentasConElBotónDíaListaElDocumentoDeHoy()
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES ('T7VH', 'CLIENTE T7VH', 'XAXX010101000', '01', '01', '616')")
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (7,'NOTA DE CARGO','CAR',1,0)")
        Ejecutar("DELETE FROM vendoc WHERE vdoc_fol LIKE 'T7VH%'")
        Ejecutar("INSERT INTO vendoc (vdoc_suc,vdoc_tip,vdoc_fol,vdoc_cli,vdoc_fch,vdoc_sta,vdoc_tot,vdoc_sal) VALUES ('01',7,'T7VH1','T7VH',@p0,@p1,116,116)",
                 Today, ZenriTor.JALRINIX.Módulos.Constantes.EstatusActivo)
        Try
            Dim Resultado As Aplicaciones.FiltrosReturn = Nothing
            Using Reloj As New Timer With {.Interval = 300}
                AddHandler Reloj.Tick, Sub()
                                           Dim Filtro = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Filtros.Ventas.Auxiliar).SingleOrDefault()
                                           If Filtro Is Nothing OrElse Not Filtro.Visible Then Exit Sub
                                           Reloj.Stop()
                                           Dim Cliente As Control = Control(Filtro, "ctrDelRegistro")
                                           Cliente.Focus()
                                           Application.DoEvents()
                                           Cliente.Text = "T7VH"
                                           Control(Filtro, "ctrDía").PerformClick()
                                           Control(Filtro, "ctrAceptar").PerformClick()
                                           If Filtro.Visible Then Filtro.Close()
                                       End Sub
                Reloj.Start()
                Resultado = Aplicaciones.EjecutaAplicación("REPFILTRO", Referencias:=New Aplicaciones.Referencias With {
                    .Objeto = ZenriTor.JALRINIX.Módulos.Constantes.MóduloVentas, .ObjetoAdicional = ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoReportesYConsultasVentasEnum.Auxiliar})
            End Using
            Assert.Equal(Today.ToString("yyyy-MM-dd"), Resultado.FechaInicial)
            Dim Tabla = ZenriTor.Core.Database.Funciones.EjecutarConsulta(Cadena, ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Resultado.ConsultaSql, Resultado.Parámetros))
            Assert.Equal({"T7VH1"}, Tabla.Rows.Cast(Of DataRow).Select(Function(R) R("Documento_Folio").ToString).ToArray())
        Finally
            Ejecutar("DELETE FROM vendoc WHERE vdoc_fol LIKE 'T7VH%'")
            Ejecutar("DELETE FROM vencli WHERE vcli_cod='T7VH'")
        End Try
    End Sub

    ''' <summary>
    ''' Un pago con dos aplicaciones a un cliente sin renglón de saldo en la sucursal (vensal): el primer abono crea el saldo
    ''' (negativo) y el segundo lo sigue bajando; cada documento baja por lo que se le aplicó.
    ''' </summary>
    <Fact>
    Public Sub UnPagoSinSaldoPrevioCreaElSaldoYAplicaCadaAbono()
        Dim Activo = ZenriTor.JALRINIX.Módulos.Constantes.EstatusActivo
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES ('T7VP', 'CLIENTE T7VP', 'XAXX010101000', '01', '01', '616')")
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (7,'NOTA DE CARGO','CAR',1,0),(5,'PAGO','PAG',2,0)")
        Ejecutar("DELETE FROM venapl WHERE vapl_ref_cli='T7VP'")
        Ejecutar("DELETE FROM vendoc WHERE vdoc_cli='T7VP'")
        Ejecutar("DELETE FROM vensal WHERE vsal_cli='T7VP'")
        Ejecutar("INSERT INTO vendoc (vdoc_suc,vdoc_tip,vdoc_fol,vdoc_cli,vdoc_fch,vdoc_sta,vdoc_tot,vdoc_sal) VALUES " &
                 "('01',7,'T7VP1','T7VP',NOW(),@p0,100,100),('01',7,'T7VP2','T7VP',NOW(),@p0,100,100)", Activo)
        Try
            Dim Pago As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro
            Pago.Sucursal.Código = "01"
            Assert.Equal(1, Pago.Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = 5"}))
            Pago.Cliente.Código = "T7VP"
            Pago.Fecha = Now
            Pago.Estatus = Activo
            Pago.MétodoDePago.Código = "PUE"
            Pago.SubTotal = 50D
            Pago.Total = 50D
            Pago.Aplicaciones = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Colección
            For Each Abono In {({"T7VP1", 30D}), ({"T7VP2", 20D})}
                Pago.Aplicaciones.Add(New ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro With {.Sucursal = "01", .ReferenciaSucursal = "01",
                    .ReferenciaTipo = 7, .ReferenciaFolio = CStr(Abono(0)), .ReferenciaCliente = "T7VP", .Importe = CDec(Abono(1)), .NúmeroDeParcialidad = 1, .SaldoAnterior = 100D})
            Next
            Pago.AddRecord()
            Assert.Equal(-50D, CDec(Ejecutar("SELECT vsal_sal FROM vensal WHERE vsal_suc='01' AND vsal_cli='T7VP'")))
            Assert.Equal(70D, CDec(Ejecutar("SELECT vdoc_sal FROM vendoc WHERE vdoc_tip=7 AND vdoc_fol='T7VP1'")))
            Assert.Equal(80D, CDec(Ejecutar("SELECT vdoc_sal FROM vendoc WHERE vdoc_tip=7 AND vdoc_fol='T7VP2'")))
        Finally
            Ejecutar("DELETE FROM venapl WHERE vapl_ref_cli='T7VP'")
            Ejecutar("DELETE FROM vendoc WHERE vdoc_cli='T7VP'")
            Ejecutar("DELETE FROM vensal WHERE vsal_cli='T7VP'")
            Ejecutar("DELETE FROM vencli WHERE vcli_cod='T7VP'")
        End Try
    End Sub

End Class
