Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Inventarios: movimientos de inventario (INVDOC) y existencia global (INVEXIGLO), abiertos con
''' Aplicaciones.EjecutaAplicación como el menú, sobre la base de crear-base.sh y el estado global que llenaría el arranque
''' tras la licencia. Cada prueba crea sus renglones con códigos T9… y los borra antes de empezar.
''' </summary>
Public Class InventariosMovimientosTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Vigencia = Nothing, .EsDemostrativo = True}
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Ejecutar("DELETE FROM invexi WHERE iexi_art LIKE 'T9%'")
        Ejecutar("DELETE FROM invren WHERE iren_art LIKE 'T9%'")
        Ejecutar("DELETE FROM invdoc WHERE idoc_con LIKE 'T9%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T9%'")
        Ejecutar("DELETE FROM gensuc WHERE gsuc_cod='T9'")
        Ejecutar("INSERT IGNORE INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc) VALUES ('T9', 'CLASIFICACION T9', 0, 0)")
    End Sub

    Private Shared Sub NuevoArtículo(Código As String, Costo As Decimal)
        Dim Artículo As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = Código, .Nombre = "ARTICULO " & Código,
            .UnidadDeCompra = "PZA", .UnidadDeVenta = "PZA", .FactorDeConversión = 1, .Costo = Costo, .ControlDeExistencias = True, .ImpuestoDeCompra = 1, .ImpuestoDeVenta = 1}
        Artículo.Clasificación.Código = "T9"
        Assert.Equal(1, Artículo.AddRecord())
    End Sub

    Private Shared Function Propiedad(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    ' ---- INVDOC: un movimiento capturado en su pantalla como lo haría el usuario ----

    ''' <summary>
    ''' Abre INVDOC desde la ventana principal en la acción de su entrada (usuario con INVENTARIOS_CONCEPTO_02: entradas y salidas),
    ''' elige el tipo (Enter en la lista), pide el siguiente folio (F6 de la caja del folio), escribe concepto, cantidad y
    ''' artículo (F6 de la caja del artículo: lo busca y agrega el renglón) y graba. Devuelve el folio grabado.
    ''' </summary>
    Private Shared Function Capturar(Tipo As String, Artículo As String, Cantidad As Double, Avisos As List(Of String)) As String
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Parámetros = ";INVDOC=:INVENTARIOS_CONCEPTO_02;"
        Dim Folio As String = Nothing, Renglones = -1, Paso = 0
        EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Inventarios.Movimientos)("INVDOC",
            Sub(Pantalla)
                Dim Tipos As ComboBox = Propiedad(Pantalla, "cmbTipoRelacionCFDI")
                Dim CajaFolio As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Propiedad(Pantalla, "stxtRFC")
                Dim CajaArtículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Propiedad(Pantalla, "stxtProveedor")
                Dim Grabar As DevComponents.DotNetBar.ButtonX = Propiedad(Pantalla, "btnDetalleMenosTodos")
                Dim Renglones_ As ZenriTor.Core.Forms.Controles.CaptureGrid = Propiedad(Pantalla, "grdMovimientos")
                ' La carga deja elegir el tipo; Enter en la lista pasa al folio.
                Esperar(Function() Tipos.Enabled AndAlso Tipos.Items.Count > 0 AndAlso Pantalla.Cursor = Cursors.Default)
                Paso = 1
                Tipos.SelectedIndex = Tipos.Items.Cast(Of Object).ToList().FindIndex(Function(t) CStr(t.Nombre) = Tipo)
                Pantalla.ActiveControl = Tipos
                GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Pantalla, {New KeyPressEventArgs(ChrW(13))})
                Esperar(Function() CajaFolio.Enabled)
                Paso = 2
                CajaFolio.PerformButtonCustom2Click()
                ' Con el folio siguiente se capturan los renglones.
                Esperar(Function() CajaArtículo.Enabled AndAlso CajaFolio.Text <> "" AndAlso Pantalla.Cursor = Cursors.Default)
                Paso = 3
                Folio = CajaFolio.Text
                CType(Propiedad(Pantalla, "txtFactura"), Control).Text = "T9 MOVIMIENTO " & Tipo
                CType(Propiedad(Pantalla, "ntxtCantidad"), DevComponents.Editors.DoubleInput).Value = Cantidad
                CajaArtículo.Text = Artículo
                CajaArtículo.PerformButtonCustomClick()
                ' Una entrada pasa por el costo (lo propone el del artículo; Enter agrega el renglón); una salida no.
                Dim Costo As DevComponents.Editors.DoubleInput = Propiedad(Pantalla, "ntxtTipoCambio")
                Esperar(Function() Renglones_.Nodes.Count > 0 OrElse (Costo.Visible AndAlso Costo.Enabled) OrElse Avisos.Count > 0)
                If Avisos.Count > 0 Then
                    ' Artículo rechazado: ni renglón ni artículo elegido.
                    Renglones = Renglones_.Nodes.Count
                    Exit Sub
                End If
                If Renglones_.Nodes.Count = 0 AndAlso Costo.Enabled Then
                    Assert.Equal(4.0, Costo.Value)
                    Pantalla.ActiveControl = Costo
                    GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Pantalla, {New KeyPressEventArgs(ChrW(13))})
                End If
                Esperar(Function() Renglones_.Nodes.Count > 0 AndAlso Grabar.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                Paso = 4
                Renglones = Renglones_.Nodes.Count
                Grabar.PerformClick()
                ' Grabado, la pantalla vuelve al folio del mismo tipo.
                Esperar(Function() CajaFolio.Enabled AndAlso Renglones_.Nodes.Count = 0 AndAlso Pantalla.Cursor = Cursors.Default)
                Paso = 5
            End Sub, Avisos)
        If Avisos.Count > 0 Then Return Nothing
        Assert.True(Paso = 5, "Se detuvo en el paso " & Paso)
        Assert.Equal(1, Renglones)
        Return Folio
    End Function

    <Fact>
    Public Sub UnaEntradaYUnaSalidaCapturadasCambianLaExistencia()
        NuevoArtículo("T9M", 4D)
        Dim Avisos As New List(Of String)
        Dim Entrada = Capturar("ENTRADA", "T9M", 10, Avisos)
        Assert.Equal(10D, Existencia("T9M"))
        Dim Salida = Capturar("SALIDA", "T9M", 4, Avisos)
        Assert.Equal(6D, Existencia("T9M"))
        ' La entrada que sigue lleva el folio siguiente al de la primera.
        Dim Otra = Capturar("ENTRADA", "T9M", 1, Avisos)
        Assert.Equal(CLng(Entrada) + 1, CLng(Otra))
        Assert.Equal(7D, Existencia("T9M"))
        Assert.Empty(Avisos)
        ' Cada documento con su folio, su tipo y su renglón al costo del artículo.
        Assert.Equal("1:" & Entrada & ":10.000000:40.000000,2:" & Salida & ":4.000000:16.000000",
                     CStr(Ejecutar("SELECT GROUP_CONCAT(CONCAT(idoc_tip, ':', idoc_fol, ':', iren_can, ':', iren_imp_tot) ORDER BY idoc_tip) FROM invdoc JOIN invren ON iren_suc=idoc_suc AND iren_tip=idoc_tip AND iren_fol=idoc_fol WHERE idoc_con LIKE 'T9 MOVIMIENTO%' AND NOT (idoc_tip=1 AND idoc_fol=@p0)", Otra)))
    End Sub

    ''' <summary>Un artículo bloqueado para salidas se rechaza en la salida con un aviso: no se agrega renglón ni se graba.</summary>
    <Fact>
    Public Sub UnArtículoBloqueadoParaSalidasNoSeAgregaALaSalida()
        NuevoArtículo("T9B", 4D)
        Ejecutar("UPDATE invart SET iart_blo_mov=2 WHERE iart_cod='T9B'")
        Ejecutar("INSERT INTO invexi (iexi_suc, iexi_art, iexi_min, iexi_max, iexi_exi, iexi_dia_gar) VALUES ('01', 'T9B', 0, 0, 5, 0)")
        Dim Avisos As New List(Of String)
        Assert.Null(Capturar("SALIDA", "T9B", 1, Avisos))
        Assert.Single(Avisos)
        Assert.Contains("Movimiento no permitido", Avisos(0))
        Assert.Equal(5D, Existencia("T9B"))
        Assert.Equal(0L, Ejecutar("SELECT COUNT(*) FROM invren WHERE iren_art='T9B'"))
    End Sub

    Private Shared Function Existencia(Artículo As String) As Decimal
        Return CDec(If(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art=@p0", Artículo), -1D))
    End Function

    ' ---- INVEXIGLO: la existencia global lista la de cada sucursal ----

    <Fact>
    Public Sub LaExistenciaGlobalListaCadaSucursal()
        NuevoArtículo("T9G", 5D)
        Ejecutar("INSERT INTO gensuc (gsuc_cod, gsuc_nom) VALUES ('T9', 'SUCURSAL T9')")
        Try
            Ejecutar("INSERT INTO invexi (iexi_suc, iexi_art, iexi_min, iexi_max, iexi_exi, iexi_dia_gar) VALUES ('01', 'T9G', 0, 0, 7, 0), ('T9', 'T9G', 0, 0, 3, 0)")
            Dim Valores As New Dictionary(Of String, Object)
            EnLaPantalla(Of ZenriTor.JALRINIX.Forms.FrmInvExi)("INVEXIGLO",
                Sub(Pantalla)
                    Dim Rejilla As DataGridView = Pantalla.Controls.Find("ctrExistencias", True).Single()
                    Dim Renglón = Rejilla.Rows.Cast(Of DataGridViewRow).Single(Function(R) CStr(R.Cells(0).Value) = "T9G")
                    For Each Columna As DataGridViewColumn In Rejilla.Columns
                        Valores(Columna.HeaderText) = Renglón.Cells(Columna.Index).Value
                    Next
                End Sub)
            Assert.Equal("ARTICULO T9G", CStr(Valores("Nombre")))
            Assert.Equal(7D, CDec(Valores("MATRIZ")))
            Assert.Equal(3D, CDec(Valores("SUCURSAL T9")))
            Assert.Equal(10D, CDec(Valores("Total")))
        Finally
            Ejecutar("DELETE FROM gensuc WHERE gsuc_cod='T9'")
        End Try
    End Sub

End Class
