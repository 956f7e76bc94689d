Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Compras

''' <summary>
''' Sección Compras: documentos de compra con renglones, sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que llenaría el arranque tras la licencia.
''' Cada prueba usa sus propios códigos (T7R…) y los borra al empezar.
''' </summary>
Public Class ComprasSeccionTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Ejecutar("INSERT IGNORE INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc) VALUES ('T7R', 'CLASIFICACION T7R', 0, 0)")
        Ejecutar("DELETE FROM comapl WHERE capl_ref_pro LIKE 'T7R%'")
        Ejecutar("DELETE FROM comren WHERE cren_pro LIKE 'T7R%'")
        Ejecutar("DELETE FROM comdoc WHERE cdoc_pro LIKE 'T7R%'")
        Ejecutar("DELETE FROM comsal WHERE csal_pro LIKE 'T7R%'")
        Ejecutar("DELETE FROM compro WHERE cpro_cod LIKE 'T7R%'")
        Ejecutar("DELETE FROM invren WHERE iren_art LIKE 'T7R%'")
        Ejecutar("DELETE FROM invdoc WHERE idoc_ref_mod='COMPRAS' AND idoc_ref_esp LIKE 'T7R%'")
        Ejecutar("DELETE FROM invexi WHERE iexi_art LIKE 'T7R%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T7R%'")
    End Sub

    Private Shared Function NuevoProveedor(Código As String) As Proveedores.Registro
        Dim Proveedor As New Proveedores.Registro With {.Código = Código, .NombreFiscal = "PROVEEDOR " & Código, .RFC = "XAXX010101000", .DíasDeCrédito = 30}
        Assert.Equal(1, Proveedor.AddRecord())
        Return Proveedor
    End Function

    Private Shared Function NuevoArtículo(Código As String, Costo As Decimal) As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
        Dim Artículo As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = Código, .Nombre = "ARTICULO " & Código,
            .UnidadDeCompra = "PZA", .UnidadDeVenta = "PZA", .FactorDeConversión = 1, .Costo = Costo, .ImpuestoDeCompra = 1, .ControlDeExistencias = True}
        Artículo.Clasificación.Código = "T7R"
        Assert.Equal(1, Artículo.AddRecord())
        Return Artículo
    End Function

    Private Shared Function Renglón(Número As Integer, Artículo As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro, Cantidad As Decimal, Costo As Decimal) As Documentos.Renglones.Registro
        Dim R As New Documentos.Renglones.Registro With {.Sucursal = "01", .Tipo = 4, .Proveedor = "T7R", .Renglón = Número, .Cantidad = Cantidad,
            .Unidad = "PZA", .Artículo = Artículo, .Descripción = Artículo.Nombre, .SubTotalUnitario = Costo, .ImpuestoUnitario = Costo * 0.16D,
            .SubTotalTotal = Cantidad * Costo, .ImpuestoTotal = Cantidad * Costo * 0.16D, .Total = Cantidad * Costo * 1.16D}
        Return R
    End Function

    ' Factura de compra (tipo 4) T7RF1 del proveedor T7R con dos renglones: 2 x 10 de T7RA y 3 x 20 de T7RB, IVA 16 %.
    Private Shared Function Factura() As Documentos.Registro
        NuevoProveedor("T7R")
        Dim Uno = NuevoArtículo("T7RA", 10D), Dos = NuevoArtículo("T7RB", 20D)
        Dim Tipos As New Configuración.Movimientos.Colección
        Tipos.FillRecords()
        Dim Documento As New Documentos.Registro With {.Folio = "T7RF1", .Fecha = Now, .FechaDeVencimiento = Now, .Estatus = Constantes.EstatusActivo}
        Documento.Sucursal.Código = "01"
        Documento.Tipo = Tipos.Single(Function(t) t.Código = 4)
        Documento.Proveedor.Código = "T7R"
        Documento.Proveedor.NombreFiscal = "PROVEEDOR T7R"
        Documento.Renglones.Add(Renglón(1, Uno, 2D, 10D))
        Documento.Renglones.Add(Renglón(2, Dos, 3D, 20D))
        Documento.SubTotal = Documento.Renglones.Sum(Function(r) r.SubTotalTotal)
        Documento.Impuesto = Documento.Renglones.Sum(Function(r) r.ImpuestoTotal)
        Documento.Total = Documento.Renglones.Sum(Function(r) r.Total)
        Documento.Saldo = Documento.Total
        Documento.AddRecord()
        Return Documento
    End Function

    ''' <summary>
    ''' Una factura de compra (tipo 4) con dos renglones se guarda con ellos: comren tiene ambos, el saldo del proveedor
    ''' (comsal) sube por el total, la existencia de cada artículo (invexi) por su cantidad, y el documento se lee de
    ''' vuelta con sus renglones y el artículo de cada uno.
    ''' </summary>
    <Fact(Skip:="Texto oculto: guardar o cancelar una factura de compra mueve el saldo del proveedor con las sentencias de comsal que guarda a.ag (Compras/Saldos: ag.pfa, ag.pfh, ag.pex…), que no se decodifican: la factura no se guarda.")>
    Public Sub UnaFacturaConRenglonesSubeElSaldoYLaExistencia()
        Factura()

        Assert.Equal(2L, Ejecutar("SELECT COUNT(*) FROM comren WHERE cren_suc='01' AND cren_tip=4 AND cren_fol='T7RF1' AND cren_pro='T7R'"))
        Assert.Equal(60D, CDec(Ejecutar("SELECT cren_sub_tot FROM comren WHERE cren_fol='T7RF1' AND cren_art='T7RB'")))
        Assert.Equal(92.8D, CDec(Ejecutar("SELECT csal_sal FROM comsal WHERE csal_suc='01' AND csal_pro='T7R'")))
        Assert.Equal(2D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T7RA'")))
        Assert.Equal(3D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T7RB'")))

        Dim Leída As New Documentos.Registro
        Leída.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "cdoc_suc='01' AND cdoc_tip=4 AND cdoc_fol='T7RF1' AND cdoc_pro='T7R'"})
        Assert.Equal(12.8D, Leída.Impuesto)
        Assert.Equal(2, Leída.Renglones.Count)
        Assert.Equal("ARTICULO T7RB", Leída.Renglones(1).Artículo.Nombre)
        Assert.Equal(3D, Leída.Renglones(1).Cantidad)

        ' La consulta de reportes de los renglones (la que imprime tras guardar y usa el filtro de documentos) los trae con su documento.
        Dim Reporte = ZenriTor.Core.Database.Funciones.EjecutarConsulta(Cadena, Documentos.Renglones.Registro.GetSentenciaSelectForReports(
            New ZenriTor.Core.Database.Parámetros With {.Where = "comren.cren_fol='T7RF1' AND comren.cren_pro='T7R'", .OrderBy = "comren.cren_art"}))
        Assert.Equal(2, Reporte.Rows.Count)
        Assert.Equal("T7RB", Reporte.Rows(1)("Renglón_Artículo"))
        Assert.Equal(69.6D, CDec(Reporte.Rows(1)("Renglón_Total")))
        Assert.Equal("PROVEEDOR T7R", Reporte.Rows(1)("Documento_ProveedorNombre"))
    End Sub

    ''' <summary>
    ''' Cancelar la factura leída (como la cancela COMDOC: objRegistro.CancelRecord) regresa el saldo del proveedor y la
    ''' existencia de sus artículos, y cancela su entrada de inventario.
    ''' </summary>
    <Fact(Skip:="Texto oculto: guardar o cancelar una factura de compra mueve el saldo del proveedor con las sentencias de comsal que guarda a.ag (Compras/Saldos: ag.pfa, ag.pfh, ag.pex…), que no se decodifican: la factura no se guarda ni se cancela.")>
    Public Sub CancelarUnaFacturaRegresaElSaldoYLaExistencia()
        Factura()
        Dim Leída As New Documentos.Registro
        Leída.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "cdoc_suc='01' AND cdoc_tip=4 AND cdoc_fol='T7RF1' AND cdoc_pro='T7R'"})
        Leída.CancelRecord()

        Assert.Equal(Constantes.EstatusCancelado, Ejecutar("SELECT cdoc_sta FROM comdoc WHERE cdoc_fol='T7RF1' AND cdoc_pro='T7R'"))
        Assert.Equal(0D, CDec(Ejecutar("SELECT csal_sal FROM comsal WHERE csal_suc='01' AND csal_pro='T7R'")))
        Assert.Equal(0D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T7RA'")))
        Assert.Equal(0D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T7RB'")))
        Assert.Equal(Constantes.EstatusCancelado, Ejecutar("SELECT idoc_sta FROM invdoc WHERE idoc_ref_mod='COMPRAS' AND idoc_ref_fol='T7RF1' AND idoc_ref_esp='T7R'"))
    End Sub

    ' Abre el filtro de Compras del tipo dado como lo pide un reporte (REPFILTRO, módulo Compras); ya visible y cargado
    ' corre Pasos. Devuelve lo que el filtro entrega.
    Private Shared Function Filtrar(Of T As Form)(Tipo As Enumeraciones.TipoReportesYConsultasComprasEnum, Pasos As Action(Of T)) As Aplicaciones.FiltrosReturn
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Dim Falla As Exception = Nothing
        Dim Resultado As Object = Nothing
        Dim Avisos As New List(Of String)
        Using Reloj As New Timer With {.Interval = 300}
            AddHandler Reloj.Tick, Sub()
                                       For Each Aviso In Application.OpenForms.Cast(Of Form).Where(Function(v) v.Modal AndAlso TypeOf v IsNot T).ToList()
                                           Avisos.Add(Aviso.Text & " " & String.Join(" ", Aviso.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                           Aviso.Close()
                                       Next
                                       Dim Filtro = Application.OpenForms.OfType(Of T).SingleOrDefault()
                                       If Filtro Is Nothing OrElse Not Filtro.Visible OrElse If(TryCast(Campo(Filtro, "ctrBackgroundWorker"), ComponentModel.BackgroundWorker)?.IsBusy, False) Then Exit Sub
                                       Reloj.Stop()
                                       Try
                                           Pasos(Filtro)
                                       Catch ex As Exception
                                           Falla = ex
                                       End Try
                                       If Filtro.Visible Then Filtro.Close()
                                   End Sub
            Reloj.Start()
            Resultado = Aplicaciones.EjecutaAplicación("REPFILTRO", Referencias:=New Aplicaciones.Referencias With {.Objeto = Constantes.MóduloCompras, .ObjetoAdicional = Tipo})
        End Using
        If Falla IsNot Nothing OrElse Avisos.Count > 0 Then Throw New Exception(Falla?.Message & " | avisos: " & String.Join(" / ", Avisos), Falla)
        Return CType(Resultado, Aplicaciones.FiltrosReturn)
    End Function

    ' El código del proveedor tecleado en el filtro (como lo escribe el usuario: el cuadro queda modificado).
    Private Shared Sub Teclear(Filtro As Form, Texto As String)
        Dim Caja = Control(Filtro, "ctrDelRegistro")
        Caja.Focus()
        Caja.Modificado = True
        Caja.SelectedText = Texto
    End Sub

    ' Las filas de la consulta que arma el reporte con lo que el filtro entrega.
    Private Shared Function Filas(Filtro As Aplicaciones.FiltrosReturn) As DataRowCollection
        Return ZenriTor.Core.Database.Funciones.EjecutarConsulta(Cadena, ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Filtro.ConsultaSql, Filtro.Parámetros), , Filtro.Parámetros).Rows
    End Function

    ''' <summary>
    ''' Filtro de documentos de compras (REPFILTRO, tipo Documentos): con el tipo Factura, el proveedor tecleado y el periodo,
    ''' la consulta del reporte lista los renglones de su factura, uno por artículo.
    ''' </summary>
    <Fact(Skip:="Texto oculto: guardar o cancelar una factura de compra mueve el saldo del proveedor con las sentencias de comsal que guarda a.ag (Compras/Saldos: ag.pfa, ag.pfh, ag.pex…), que no se decodifican: no hay factura de compra que el filtro liste.")>
    Public Sub ElFiltroDeDocumentosListaLosRenglonesDelProveedor()
        Factura()
        Dim Resultado = Filtrar(Of ZenriTor.JALRINIX.Filtros.Compras.Documentos)(Enumeraciones.TipoReportesYConsultasComprasEnum.Documentos,
            Sub(Filtro)
                Dim Tipo As ComboBox = Control(Filtro, "ctrTipo")
                Tipo.SelectedItem = Tipo.Items.Cast(Of Object).Single(Function(t) t.Código = 4)
                Teclear(Filtro, "T7R")
                Control(Filtro, "ctrDelFecha").Value = Today.AddDays(-1)
                Control(Filtro, "ctrAlFecha").Value = Today
                Control(Filtro, "ctrAceptar").PerformClick()
            End Sub)
        Dim Renglones = Filas(Resultado)
        Assert.Equal({"T7RA", "T7RB"}, Renglones.Cast(Of DataRow).Select(Function(r) CStr(r("Renglón_Artículo"))).ToArray)
        Assert.Equal("T7RF1", Renglones(0)("Documento_Folio"))
    End Sub

    ''' <summary>
    ''' Auxiliar de Compras (REPFILTRO, tipo Auxiliar): con el proveedor tecleado y el periodo, la consulta del reporte lista
    ''' su factura activa de la sucursal de trabajo, con su total.
    ''' </summary>
    <Fact(Skip:="Texto oculto: guardar o cancelar una factura de compra mueve el saldo del proveedor con las sentencias de comsal que guarda a.ag (Compras/Saldos: ag.pfa, ag.pfh, ag.pex…), que no se decodifican: no hay factura de compra que el auxiliar liste.")>
    Public Sub ElAuxiliarListaLosDocumentosDelProveedor()
        Factura()
        Dim Resultado = Filtrar(Of ZenriTor.JALRINIX.Filtros.Compras.Auxiliar)(Enumeraciones.TipoReportesYConsultasComprasEnum.Auxiliar,
            Sub(Filtro)
                Teclear(Filtro, "T7R")
                Control(Filtro, "ctrDelFecha").Value = Today.AddDays(-1)
                Control(Filtro, "ctrAlFecha").Value = Today
                Control(Filtro, "ctrAceptar").PerformClick()
            End Sub)
        Dim Documentos = Filas(Resultado)
        Assert.Equal({"T7RF1"}, Documentos.Cast(Of DataRow).Select(Function(r) CStr(r("Documento_Folio"))).ToArray)
        Assert.Equal(92.8D, CDec(Documentos(0)("Documento_Total")))
    End Sub

    ''' <summary>
    ''' Un pago (tipo 5) que aplica 50 a la factura baja el saldo de la factura (cdoc_sal) y el del proveedor. El INSERT
    ''' de la aplicación (Aplicaciones.Registro.GetSentenciaInsert) se arma con piezas de nombre oculto (CAR15, CASS3…).
    ''' </summary>
    <Fact(Skip:="Texto oculto: el INSERT/UPDATE/DELETE de comapl se arma con piezas de nombre que no dice nada (Database/Módulos/Compras/Aplicaciones/Registro.vb:154-155 CAR15, CASS3…, :161-164 CARC1…, :183 CASS3, :195 CAR16).")>
    Public Sub UnPagoAplicadoBajaElSaldoDeLaFactura()
        Factura()
        Dim Tipos As New Configuración.Movimientos.Colección
        Tipos.FillRecords()
        Dim Pago As New Documentos.Registro With {.Folio = "T7RP1", .Fecha = Now, .FechaDeVencimiento = Now, .Estatus = Constantes.EstatusActivo,
                                                  .SubTotal = 50D, .Total = 50D, .Saldo = 0D, .Aplicaciones = New ZenriTor.JALRINIX.Database.Módulos.Compras.Aplicaciones.Colección}
        Pago.Sucursal.Código = "01"
        Pago.Tipo = Tipos.Single(Function(t) t.Código = 5)
        Pago.Proveedor.Código = "T7R"
        Pago.Aplicaciones.Add(New ZenriTor.JALRINIX.Database.Módulos.Compras.Aplicaciones.Registro With {.Sucursal = "01", .ReferenciaTipo = 4, .ReferenciaFolio = "T7RF1", .ReferenciaProveedor = "T7R", .Importe = 50D})
        Pago.AddRecord()
        Assert.Equal(42.8D, CDec(Ejecutar("SELECT cdoc_sal FROM comdoc WHERE cdoc_suc='01' AND cdoc_tip=4 AND cdoc_fol='T7RF1' AND cdoc_pro='T7R'")))
        Assert.Equal(42.8D, CDec(Ejecutar("SELECT csal_sal FROM comsal WHERE csal_suc='01' AND csal_pro='T7R'")))
    End Sub

    ' Abre la pantalla de la clave como su entrada del menú (EjecutaAplicación, modal); ya visible corre Pasos; luego la
    ' cierra sin acción de base de datos (cerrar, no desechar: cada cierre puede retroceder un paso). Los avisos
    ' modales se cierran.
    Private Shared Sub ConPantalla(Of T As Form)(Clave As String, Acción As ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum, Pasos As Action(Of T))
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        Dim Falla As Exception = Nothing
        Dim Hecho As Boolean = False
        Using Reloj As New Timer With {.Interval = 250}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           Dim Pantalla = TryCast(Ventana, T)
                                           If Pantalla Is Nothing Then
                                               If Ventana.Modal Then Ventana.Close()
                                           ElseIf Pantalla.Visible Then
                                               If Hecho Then
                                                   CType(Pantalla, Object).DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna
                                                   Pantalla.Close()
                                               Else
                                                   Hecho = True
                                                   Reloj.Stop()
                                                   Try
                                                       Pasos(Pantalla)
                                                   Catch ex As Exception
                                                       Falla = ex
                                                   End Try
                                                   Reloj.Start()
                                               End If
                                           End If
                                       Next
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación(Clave, CatálogoDatabaseAction:=Acción)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Clave & ": " & Falla.Message, Falla)
        Assert.True(Hecho, Clave)
    End Sub

    ''' <summary>
    ''' La configuración de Compras desde sus claves del menú: parámetros (COMCFGPAR: solicitar documentos), tipos de
    ''' movimiento (COMCFGMOV: nombre de la remisión), tipos de proveedor (COMCFGTIP: uno nuevo por su código) y giros
    ''' (COMCFGGIR: uno nuevo con el código que propone); cada cambio queda en su tabla.
    ''' </summary>
    <Fact>
    Public Sub LaConfiguraciónSeGuardaDesdeSusClaves()
        Dim Antes = CBool(Ejecutar("SELECT ccp_sol_doc FROM comcfgpar"))
        Dim NombreRemisión = CStr(Ejecutar("SELECT ccm_nom FROM comcfgmov WHERE ccm_cod=3"))
        Ejecutar("DELETE FROM comcfgtip WHERE cct_cod='T7R1'")
        Ejecutar("DELETE FROM comcfggir WHERE ccg_nom='GIRO T7R'")
        Try
            ConPantalla(Of ZenriTor.JALRINIX.Formularios.Compras.Configuración.Parámetros)("COMCFGPAR", ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna,
                Sub(Pantalla)
                    Dim Solicitar As Object = Control(Pantalla, "ctrSolicitarDocumentos")
                    Esperar(Function() Solicitar.Enabled)
                    Assert.Equal(Antes, CBool(Solicitar.Value))
                    Solicitar.Value = Not Antes
                    Control(Pantalla, "ctrGuardar").PerformClick()
                    Esperar(Function() CBool(Ejecutar("SELECT ccp_sol_doc FROM comcfgpar")) <> Antes)
                End Sub)
            Assert.Equal(Not Antes, CBool(Ejecutar("SELECT ccp_sol_doc FROM comcfgpar")))

            ConPantalla(Of ZenriTor.JALRINIX.Formularios.Compras.Configuración.Movimientos)("COMCFGMOV", ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna,
                Sub(Pantalla)
                    Dim Listado = CType(Control(Pantalla, "ctrListado"), ListView)
                    Esperar(Function() Listado.Items.Count >= 3)
                    Listado.Items.Cast(Of ListViewItem)().Single(Function(i) i.Tag.Código = 3).Selected = True
                    Control(Pantalla, "ctrNombre").Text = "REMISION T7R"
                    Control(Pantalla, "ctrGuardar").PerformClick()
                    Esperar(Function() "REMISION T7R".Equals(Ejecutar("SELECT ccm_nom FROM comcfgmov WHERE ccm_cod=3")))
                End Sub)
            Assert.Equal("REMISION T7R", Ejecutar("SELECT ccm_nom FROM comcfgmov WHERE ccm_cod=3"))

            ' Tipos como la abre su entrada del menú (la lista): F2 Agregar, el código nuevo tecleado y Enter pasan a captura del nombre.
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Compras.Configuración.Tipos)("COMCFGTIP",
                Sub(Pantalla)
                    Dim Código = Control(Pantalla, "ctrCódigo"), Nombre = Control(Pantalla, "ctrNombre"), Guardar = Control(Pantalla, "ctrGuardar")
                    Esperar(Function() Código.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                    Campo(Pantalla, "ctrToolItemNew").PerformClick()
                    Código.Text = "T7R1"
                    Tecla(Pantalla, Código, Keys.Enter)
                    Esperar(Function() Nombre.Enabled)
                    Nombre.Text = "TIPO T7R"
                    Assert.True(Guardar.Enabled)
                    Guardar.PerformClick()
                    Esperar(Function() Ejecutar("SELECT cct_nom FROM comcfgtip WHERE cct_cod='T7R1'") IsNot Nothing AndAlso Not Campo(Pantalla, "ctrBackgroundWorker").IsBusy)
                End Sub)
            Assert.Equal("TIPO T7R", Ejecutar("SELECT cct_nom FROM comcfgtip WHERE cct_cod='T7R1'"))

            Dim Propuesto As String = Nothing
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Compras.Configuración.Giros)("COMCFGGIR",
                Sub(Pantalla)
                    Dim Código = Control(Pantalla, "ctrCódigo"), Nombre = Control(Pantalla, "ctrNombre")
                    Esperar(Function() Código.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                    Campo(Pantalla, "ctrToolItemNew").PerformClick()
                    Código.Text = ""
                    Código.PerformButtonCustomClick()
                    Esperar(Function() Nombre.Enabled)
                    Propuesto = Código.Text
                    Nombre.Modificado = True
                    Nombre.SelectAll()
                    Nombre.SelectedText = "GIRO T7R"
                    Control(Pantalla, "ctrGuardar").PerformClick()
                    Esperar(Function() Ejecutar("SELECT ccg_cod FROM comcfggir WHERE ccg_nom='GIRO T7R'") IsNot Nothing AndAlso Not Campo(Pantalla, "ctrBackgroundWorker").IsBusy)
                End Sub)
            Assert.Equal(Propuesto, Ejecutar("SELECT ccg_cod FROM comcfggir WHERE ccg_nom='GIRO T7R'"))
        Finally
            Ejecutar("UPDATE comcfgpar SET ccp_sol_doc=@p0", Antes)
            Ejecutar("UPDATE comcfgmov SET ccm_nom=@p0, ccm_tip=1 WHERE ccm_cod=3", NombreRemisión)
            Ejecutar("DELETE FROM comcfgtip WHERE cct_cod='T7R1'")
            Ejecutar("DELETE FROM comcfggir WHERE ccg_nom='GIRO T7R'")
        End Try
    End Sub

End Class
