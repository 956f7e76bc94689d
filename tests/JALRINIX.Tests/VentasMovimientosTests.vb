Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Movimientos de clientes por la pantalla de Ventas Movimientos (VENMOV). La carga de los tipos al abrir arma su
''' WHERE con texto oculto (a.ag): aquí los tipos se ponen en su combo como los dejaría esa carga. Tras grabar, el
''' reporte del movimiento lee su número con un nombre oculto (a.ag.ily): esa falla se deja pasar.
''' Fuera de la compilación (vbproj) mientras la forma lo esté: necesita Formularios.PuntoDeVenta.Documentos.
''' </summary>
Public Class VentasMovimientosTests

    Private Const Cliente As String = "T7VM"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ' Tipos propios: 7 nota de cargo suma al saldo; 8 descuento lo resta (ni pago ni nota de crédito, que piden aplicaciones).
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (7,'NOTA DE CARGO','CAR',1,0),(8,'DESCUENTO T7','DES',2,0)")
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES (@p0, 'CLIENTE T7VM', 'XAXX010101000', '01', '01', '616')", Cliente)
        Ejecutar("DELETE FROM vendoc WHERE vdoc_cli=@p0", Cliente)
        Ejecutar("DELETE FROM vensal WHERE vsal_cli=@p0", Cliente)
    End Sub

    Private Shared Function Saldo() As Decimal
        Dim Valor = Ejecutar("SELECT vsal_sal FROM vensal WHERE vsal_suc='01' AND vsal_cli=@p0", Cliente)
        Return If(Valor Is Nothing OrElse IsDBNull(Valor), 0D, CDec(Valor))
    End Function

    ' Graba por la pantalla un movimiento del tipo dado al cliente de la prueba (controles por su lugar).
    Private Shared Sub Grabar(Tipo As Integer, Importe As Double)
        Dim Tipos As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Movimientos.Colección
        Tipos.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = " & Tipo})
        Dim Clientes As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Colección
        Clientes.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "vcli_cod = '" & Cliente & "'"})
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Ventas.Movimientos
        Try
            Dim Trabajo As Object = Pantalla.GetType().GetProperty("ctrBackgroundWorker", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Pantalla)
            Trabajo.UsarMismoProceso = True
            Dim Combo As Object = Pantalla.Controls.Find("ctrSerie", True).Single()
            Combo.DataSource = Tipos
            Combo.SelectedIndex = 0
            CType(Pantalla.Controls.Find("ctrAlmacén", True).Single(), Object).RegistroSeleccionado = Clientes(0)
            CType(Pantalla.Controls.Find("ctrCantidad", True).Single(), Object).Value = Importe
            Record.Exception(Sub() CType(Pantalla.Controls.Find("ctrBotónAceptar", True).Single(), Object).PerformClick())
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub UnCargoSubeElSaldoDelClienteYUnDescuentoLoBaja()
        Grabar(7, 150.0)
        Assert.Equal(150D, CDec(Ejecutar("SELECT vdoc_tot FROM vendoc WHERE vdoc_cli=@p0 AND vdoc_tip=7", Cliente)))
        Assert.Equal(150D, Saldo())
        Grabar(8, 40.0)
        ' El descuento no deja saldo propio y baja el del cliente.
        Assert.Equal(0D, CDec(Ejecutar("SELECT vdoc_sal FROM vendoc WHERE vdoc_cli=@p0 AND vdoc_tip=8", Cliente)))
        Assert.Equal(110D, Saldo())
    End Sub

End Class
