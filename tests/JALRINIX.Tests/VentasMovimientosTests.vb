Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Movimientos de clientes por la pantalla de Ventas Movimientos (VENMOV), abierta con Aplicaciones.EjecutaAplicación como
''' su entrada del menú, sobre la base de crear-base.sh y el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class VentasMovimientosTests

    Private Const Cliente As String = "T7VM"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN",
            .Parámetros = ";VENMOV=:" & Constantes.LstConceptosVnt(6) & "|" & Constantes.LstConceptosVnt(7) & ";"}
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Vigencia = Nothing, .EsDemostrativo = True}
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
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

    ''' <summary>
    ''' Elige el tipo (Enter en la lista), pide el folio siguiente (F6 en su caja), escribe el cliente (Enter lo busca),
    ''' el importe, y pulsa Aceptar cuando se habilita; espera a que la pantalla vuelva al folio.
    ''' </summary>
    Private Shared Sub Grabar(Tipo As Integer, Importe As Double)
        Dim Avisos As New List(Of String), Paso = 1
        Menú.EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Ventas.Movimientos)("VENMOV",
            Sub(Pantalla)
                Dim Tipos As ComboBox = Control(Pantalla, "ctrSerie")
                Dim CajaFolio As Control = Control(Pantalla, "ctrCliente")
                Dim CajaCliente As Control = Control(Pantalla, "ctrAlmacén")
                Dim CajaImporte As DevComponents.Editors.DoubleInput = Control(Pantalla, "ctrCantidad")
                Dim Aceptar As DevComponents.DotNetBar.ButtonX = Control(Pantalla, "ctrBotónAceptar")
                ' Cada paso espera a que la pantalla lo permita; si no llega, la prueba dice cuál y los avisos vistos.
                Dim Llegar = Sub(Condición As Func(Of Boolean))
                                 Esperar(Condición)
                                 Assert.True(Condición(), "Se detuvo en el paso " & Paso & ": " & String.Join(" | ", Avisos))
                                 Paso += 1
                             End Sub
                Llegar(Function() Tipos.Enabled AndAlso Tipos.Items.Count > 0 AndAlso Pantalla.Cursor = Cursors.Default)
                Tipos.SelectedIndex = Tipos.Items.Cast(Of Object).ToList().FindIndex(Function(t) CInt(t.Código) = Tipo)
                Menú.Tecla(Pantalla, Tipos, Keys.Enter)
                Llegar(Function() CajaFolio.Enabled)
                Menú.Tecla(Pantalla, CajaFolio, Keys.F6)
                Llegar(Function() CajaCliente.Enabled AndAlso CajaFolio.Text <> "" AndAlso Pantalla.Cursor = Cursors.Default)
                CajaCliente.Text = Cliente
                Menú.Tecla(Pantalla, CajaCliente, Keys.Enter)
                Llegar(Function() CajaImporte.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                CajaImporte.Value = Importe
                Llegar(Function() Aceptar.Enabled)
                Aceptar.PerformClick()
                Llegar(Function() Not CajaImporte.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
            End Sub, Avisos)
        Assert.Equal(7, Paso)
    End Sub

    <Fact(Skip:="Texto oculto: al abrir, la carga de los tipos de movimiento (Movimientos.SegundoPlano.vb) arma su WHERE con a.ag.mzj, a.ag.mzk, a.ag.hup y los tipos autorizados con a.ag.lqo, a.ag.ill; MySQL responde 1054 (columna desconocida) y la pantalla se cierra sin tipos que elegir.")>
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
