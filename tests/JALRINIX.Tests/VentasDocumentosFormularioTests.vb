Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Documentos de venta (Formularios/Ventas/Documentos) abiertos como su entrada del menú (VENDOC, desde
''' la ventana principal, modal) sobre la base sembrada por sql/crear-base.sh, con el estado global que
''' llenaría el arranque tras la licencia. Cliente propio T10VF, tipo 7 (nota de cargo).
''' La pantalla no puede hacer sola dos cosas, por texto perdido u oculto: su lista de tipos (el filtro
''' a.ag.myf… de la carga da un error de SQL, avisado) y el cálculo de cada renglón y de los totales (las
''' piezas leen y suman columnas de nombre ""). La prueba pone el tipo en la lista y los renglones con sus
''' importes y los totales en la pantalla, como los dejarían esos pasos; lo demás es de la pantalla.
''' </summary>
Public Class VentasDocumentosFormularioTests

    Private Const Cliente As String = "T10VF"

    Public Sub New()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES (@p0, 'CLIENTE T10VF', 'XAXX010101000', '01', '01', '616')", Cliente)
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (7,'NOTA DE CARGO','CAR',1,0)")
        For Each Tabla In {"venren WHERE vren_cli", "vendoc WHERE vdoc_cli", "vensal WHERE vsal_cli"}
            Ejecutar("DELETE FROM " & Tabla & "=@p0", Cliente)
        Next
    End Sub

    Private Shared Sub Esperar(Condición As Func(Of Boolean), Optional Segundos As Integer = 10)
        Dim Límite = Date.Now.AddSeconds(Segundos)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>La ventana principal del programa (My.Forms.Principal), desde cuyo menú se abre la pantalla.</summary>
    Private Shared Function VentanaPrincipal() As Form
        Dim Proyecto = GetType(Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject")
        Dim Formas = Proyecto.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return CType(Formas.GetType().GetProperty("Principal").GetValue(Formas), Form)
    End Function

    ''' <summary>
    ''' Abre VENDOC desde la ventana principal (modal) y, con la carga terminada (su aviso cerrado), corre
    ''' Pasos sobre la pantalla; cada aviso modal se cierra. Devuelve los avisos vistos.
    ''' </summary>
    Private Shared Function ConLaPantalla(Pasos As Action(Of ZenriTor.JALRINIX.Formularios.Ventas.Documentos)) As List(Of Form)
        Dim Avisos As New List(Of Form)
        Dim Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 300}, Cerrador As New Timer With {.Interval = 250}
            AddHandler Cerrador.Tick, Sub()
                                          For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                              If Ventana.Modal AndAlso TypeOf Ventana IsNot ZenriTor.JALRINIX.Formularios.Ventas.Documentos Then
                                                  Avisos.Add(Ventana)
                                                  Ventana.Close()
                                              End If
                                          Next
                                      End Sub
            AddHandler Reloj.Tick, Sub()
                                       Reloj.Stop()
                                       Dim Pantalla = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Ventas.Documentos).Single()
                                       Try
                                           Dim Trabajo As ComponentModel.BackgroundWorker = Campo(Pantalla, "backgroundworkerSearch")
                                           Esperar(Function() Not Trabajo.IsBusy AndAlso Avisos.Count > 0, 5)
                                           Pasos(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       Finally
                                           ' Cerrar es un paso atrás en cada estado de captura: sin estado, la pantalla se cierra.
                                           Pantalla.FormularioAcción = ZenriTor.Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
                                           Pantalla.Close()
                                       End Try
                                   End Sub
            Cerrador.Start()
            Reloj.Start()
            Aplicaciones.EjecutaAplicación("VENDOC", "", VentanaPrincipal(), ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Añadir)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return Avisos
    End Function

    ''' <summary>Encabezado de la pantalla: tipo 7 en la lista, el cliente elegido, el siguiente folio pedido con el segundo botón del folio.</summary>
    Private Shared Function Encabezado(Pantalla As ZenriTor.JALRINIX.Formularios.Ventas.Documentos) As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Dim Tipo As ComboBox = Campo(Pantalla, "PageHeader")
        Dim Tipos As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Movimientos.Colección
        Tipos.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = 7"})
        Tipo.DisplayMember = "Nombre"
        Tipo.DataSource = Tipos
        Tipo.SelectedIndex = 0
        Dim Clientes As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Colección
        Clientes.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "vcli_cod='" & Cliente & "'"})
        Dim CajaCliente As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "zzCliente")
        CajaCliente.Text = Cliente
        CajaCliente.RegistroSeleccionado = Clientes(0)
        Dim Folio As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "txtPersonal")
        Folio.PerformButtonCustom2Click()
        Esperar(Function() Folio.Text.Length > 0)
        Pantalla.FormularioAcción = ZenriTor.Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Editando
        Return Folio
    End Function

    <Fact>
    Public Sub DocumentoConRenglonesSeGrabaDesdeSuPantalla()
        Dim Siguiente = ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Registro.GetSiguienteCódigo(7)
        Dim Folio As String = ""
        Dim Avisos = ConLaPantalla(
            Sub(Pantalla)
                Dim CajaFolio = Encabezado(Pantalla)
                Folio = CajaFolio.Text
                ' Dos renglones (cantidad, unidad, artículo, descripción, precio e impuesto unitarios, importe,
                ' descuento, impuesto, ISR e IVA retenidos, total), cada uno con su artículo (costo 10).
                Dim Rejilla As ZenriTor.Core.Forms.Controles.CaptureGrid = Campo(Pantalla, "DetailDocuments")
                Dim Artículo As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro With {.Código = "T7S", .Costo = 10D, .FactorDeConversión = 1D}
                Rejilla.AddNewRow(2, "PZA", "T7S", "ARTICULO T7S", 100, 16, 200, 0, 32, 0, 0, 232).Tag = Artículo
                Rejilla.AddNewRow(1, "PZA", "T7S", "SERVICIO", 50, 8, 50, 0, 8, 5, 5.33, 47.67).Tag = Artículo
                ' Totales: subtotal y total en sus cajas, impuesto y retenciones en la marca (Tag) de las suyas.
                CType(Campo(Pantalla, "yySubTotal"), DevComponents.Editors.DoubleInput).Value = 250
                CType(Campo(Pantalla, "xxTipoCambio"), DevComponents.Editors.DoubleInput).Tag = 40
                CType(Campo(Pantalla, "yySuma1"), DevComponents.Editors.DoubleInput).Tag = 5
                CType(Campo(Pantalla, "xxSuma1"), DevComponents.Editors.DoubleInput).Tag = 5.33
                CType(Campo(Pantalla, "yyTotal"), DevComponents.Editors.DoubleInput).Value = 279.67
                ' Un cambio en el encabezado vuelve a ver si se puede grabar (cliente, renglones, subtotal).
                CajaFolio.Text = "" : CajaFolio.Text = Folio
                Assert.True(CType(Campo(Pantalla, "ctrToolItemSave"), DevComponents.DotNetBar.ButtonItem).Enabled)
                Dim Trabajo As ComponentModel.BackgroundWorker = Campo(Pantalla, "backgroundworkerSearch")
                CType(Campo(Pantalla, "btnEdit"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() Not Trabajo.IsBusy AndAlso CLng(Ejecutar("SELECT COUNT(*) FROM vendoc WHERE vdoc_cli=@p0", Cliente)) > 0)
            End Sub)
        ' El folio es el siguiente del tipo (tabla folios); la carga de tipos avisó su error (texto oculto) y nada más.
        Assert.Equal(Siguiente, Folio)
        Assert.Single(Avisos)
        Dim Fila = "FROM vendoc WHERE vdoc_cli=@p0 AND vdoc_tip=7 AND vdoc_fol=@p1"
        Assert.Equal(250D, CDec(Ejecutar("SELECT vdoc_sub " & Fila, Cliente, Folio)))
        Assert.Equal(40D, CDec(Ejecutar("SELECT vdoc_imp " & Fila, Cliente, Folio)))
        Assert.Equal(5D, CDec(Ejecutar("SELECT vdoc_isr_ret " & Fila, Cliente, Folio)))
        Assert.Equal(5.33D, CDec(Ejecutar("SELECT vdoc_iva_ret " & Fila, Cliente, Folio)))
        Assert.Equal(279.67D, CDec(Ejecutar("SELECT vdoc_tot " & Fila, Cliente, Folio)))
        ' El costo del documento es cantidad × costo / factor de cada renglón: 2 × 10 + 1 × 10.
        Assert.Equal(30D, CDec(Ejecutar("SELECT vdoc_cos " & Fila, Cliente, Folio)))
        Assert.Equal(2L, Ejecutar("SELECT COUNT(*) FROM venren WHERE vren_cli=@p0 AND vren_fol=@p1", Cliente, Folio))
        Assert.Equal(47.67D, CDec(Ejecutar("SELECT vren_tot FROM venren WHERE vren_cli=@p0 AND vren_fol=@p1 AND vren_ren=2", Cliente, Folio)))
        ' El saldo del cliente sube por el total.
        Assert.Equal(279.67D, CDec(Ejecutar("SELECT vsal_sal FROM vensal WHERE vsal_suc='01' AND vsal_cli=@p0", Cliente)))
    End Sub

    <Fact>
    Public Sub SinRenglonesNoSePuedeGrabar()
        ConLaPantalla(
            Sub(Pantalla)
                Dim CajaFolio = Encabezado(Pantalla)
                CType(Campo(Pantalla, "yySubTotal"), DevComponents.Editors.DoubleInput).Value = 250
                Dim Folio = CajaFolio.Text
                CajaFolio.Text = "" : CajaFolio.Text = Folio
                Assert.False(CType(Campo(Pantalla, "ctrToolItemSave"), DevComponents.DotNetBar.ButtonItem).Enabled)
                CType(Campo(Pantalla, "btnEdit"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Application.DoEvents()
            End Sub)
        Assert.Equal(0L, Ejecutar("SELECT COUNT(*) FROM vendoc WHERE vdoc_cli=@p0", Cliente))
    End Sub

End Class
