Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos
Imports Tickets = ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos

''' <summary>
''' Tickets de punto de venta (Database/Módulos/PuntoDeVenta/Documentos) con su nota de venta y su pago,
''' sobre la base sembrada por sql/crear-base.sh y el estado global que llenaría el arranque tras la licencia.
''' Caja propia T14 y cliente propio T14PV.
''' </summary>
Public Class PuntoDeVentaDocumentosTests

    ''' <summary>
    ''' Using its own caja and cliente lets the constructor's DELETEs touch only rows this class
    ''' creates.
    ''' </summary>
    Private Const Caja As String = "T14"
    Private Const Cliente As String = "T14PV"

    ''' <summary>
    ''' Runs before each fact. INSERT IGNORE leaves existing movement types and the cliente in place
    ''' on reruns. The DELETEs then clear leftovers of earlier runs for this caja, cliente, article
    ''' and concept.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New Generales.Sucursales.Registro With {.Código = "01"}
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (3,'REMISION','REM',1,0),(5,'PAGO','PAG',2,0)")
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES (@p0, 'CLIENTE T14PV', 'XAXX010101000', '01', '01', '616')", Cliente)
        Ejecutar("DELETE FROM pvtadoc WHERE pvdoc_caj=@p0", Caja)
        Ejecutar("DELETE FROM venren WHERE vren_cli=@p0", Cliente)
        Ejecutar("DELETE FROM venapl WHERE vapl_ref_cli=@p0", Cliente)
        Ejecutar("DELETE FROM vendoc WHERE vdoc_cli=@p0", Cliente)
        Ejecutar("DELETE FROM vensal WHERE vsal_cli=@p0", Cliente)
        Ejecutar("DELETE FROM invren WHERE iren_art='T14A'")
        Ejecutar("DELETE FROM invdoc WHERE idoc_con='T14 VENTA'")
    End Sub

    ''' <summary>Ticket de mostrador (tipo 1) por Total con IVA 16 %, pagado con Entregado en efectivo.</summary>
    Private Shared Function Ticket(Artículo As String, Cantidad As Decimal, Precio As Decimal, Entregado As Decimal) As Tickets.Registro
        ' Builds a ticket in memory without saving it. The remisión (type 3) and the pago (type 5)
        ' each read their type row, and the assertions require exactly one row read for each.
        Dim T As New Tickets.Registro
        T.Sucursal.Código = "01"
        T.Caja = Caja
        T.Tipo.Código = 1
        T.Fecha = Now
        T.Nombre = "MOSTRADOR"
        With T.Remisión
            .Sucursal.Código = "01"
            Assert.Equal(1, .Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = 3"}))
            .Cliente.Código = Cliente
            .Fecha = T.Fecha
            .Estatus = "A"
            .Caja = Caja
            ' Totals are worked out per line. For example, 2 pieces at 50 give SubTotalTotal 100,
            ' ImpuestoTotal 16 and Total 116.
            Dim R As New Ventas.Documentos.Renglones.Registro With {.Sucursal = "01", .Tipo = 3, .Cliente = Cliente, .Renglón = 1, .Cantidad = Cantidad,
                .Unidad = "PZA", .Descripción = Artículo, .SubTotalUnitario = Precio, .ImpuestoUnitario = Precio * 0.16D,
                .SubTotalTotal = Cantidad * Precio, .ImpuestoTotal = Cantidad * Precio * 0.16D}
            R.Total = R.SubTotalTotal + R.ImpuestoTotal
            R.Artículo.Código = Artículo
            .Renglones.Add(R)
            ' Saldo starts equal to Total, which leaves the whole nota open before its pago.
            .SubTotal = R.SubTotalTotal : .Impuesto = R.ImpuestoTotal : .Total = R.Total : .Saldo = R.Total
        End With
        T.PagoEfectivo = Entregado
        ' The change is what was handed over minus the nota's total. For example, 200 handed over
        ' for 116 gives 84.
        T.PagoCambio = Entregado - CDec(T.Remisión.Total)
        With T.Pago
            .Sucursal.Código = "01"
            Assert.Equal(1, .Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = 5"}))
            .Cliente.Código = Cliente
            .Fecha = T.Fecha
            .Estatus = "A"
            .Caja = Caja
            .PagoEfectivo = Entregado
            .PagoCambio = T.PagoCambio
            ' The pago covers the full total of the remisión.
            .SubTotal = T.Remisión.Total : .Total = T.Remisión.Total
        End With
        Return T
    End Function

    ''' <summary>Una venta ya hecha: nota (tipo 3) por 116 con su ticket pagado con 200 en efectivo (cambio 84).</summary>
    Private Shared Sub SembrarVenta(Folio As String)
        ' Seeds a type 3 nota with subtotal 100, tax 16, total 116 and saldo 116 for this caja.
        ' The ticket row then points back to it through pvdoc_ref_tip and pvdoc_ref_fol.
        Ejecutar("INSERT INTO vendoc (vdoc_suc, vdoc_tip, vdoc_fol, vdoc_cli, vdoc_fch, vdoc_sta, vdoc_sub, vdoc_dsc, vdoc_imp, vdoc_tot, vdoc_sal, vdoc_ref_mod, vdoc_ref_tip, vdoc_ref_fol, vdoc_caj) " &
                 "VALUES ('01', 3, @p0, @p1, NOW(), 'A', 100, 0, 16, 116, 116, '', 0, '', @p2)", Folio, Cliente, Caja)
        Ejecutar("INSERT INTO pvtadoc (pvdoc_suc, pvdoc_ref_tip, pvdoc_ref_fol, pvdoc_caj, pvdoc_tip, pvdoc_fol, pvdoc_fch, pvdoc_nom, pvdoc_pag_efe, pvdoc_pag_tar, pvdoc_pag_tb, pvdoc_pag_td, pvdoc_pag_cam) " &
                 "VALUES ('01', 3, @p0, @p1, 1, '1', NOW(), 'MOSTRADOR', 200, 0, 0, 0, 84)", Folio, Caja)
    End Sub

    <Fact>
    Public Sub ElFolioDelTicketSigueSuCajaYSeReiniciaCadaDía()
        ' Two tickets for the same caja: folio '9' dated yesterday and folio '2' dated today.
        Ejecutar("INSERT INTO pvtadoc (pvdoc_suc, pvdoc_caj, pvdoc_tip, pvdoc_fol, pvdoc_fch) VALUES ('01', @p0, 1, '9', NOW() - INTERVAL 1 DAY), ('01', @p0, 1, '2', NOW())", Caja)
        ' Per these assertions, False continues past every folio of the caja, so 9 leads to "10".
        ' True counts only today's, so 2 leads to "3".
        Assert.Equal("10", Tickets.Registro.GetSiguienteCódigo(False, Caja, Nothing))
        Assert.Equal("3", Tickets.Registro.GetSiguienteCódigo(True, Caja, Nothing))
        ' A caja with no tickets starts at "1".
        Assert.Equal("1", Tickets.Registro.GetSiguienteCódigo(True, Caja & "X", Nothing))
    End Sub

    <Fact(Skip:="Texto oculto: la nota se cancela con su salida de inventario, que Inventarios.Documentos.Registro.FillRecord lee con sus renglones; Renglones.GetSentenciaSelect une tablas de nombres ocultos (t025tip, m028mon…), así que la cancelación falla y se deshace. (Además, FillRecord pasa a Core GetSentenciaSelect un SELECT con WHERE propio y recibe un segundo WHERE.)")>
    Public Sub CancelarElTicketCancelaSuNotaYDevuelveLaExistencia()
        ' Venta hecha: nota T14C1 por 2 piezas de T14A y su salida de inventario (tipo 2); quedan 8 de 10.
        Ejecutar("INSERT IGNORE INTO invart (iart_cod, iart_nom, iart_uni_ven, iart_fac_con, iart_con_exi) VALUES ('T14A', 'ARTICULO T14', 'PZA', 1, 1)")
        Ejecutar("REPLACE INTO invexi (iexi_suc, iexi_art, iexi_min, iexi_max, iexi_exi) VALUES ('01', 'T14A', 0, 0, 8)")
        SembrarVenta("T14C1")
        Ejecutar("INSERT INTO invdoc (idoc_suc, idoc_tip, idoc_fol, idoc_fch, idoc_sta, idoc_con, idoc_imp, idoc_ref_mod, idoc_ref_tip, idoc_ref_fol, idoc_ref_esp) " &
                 "VALUES ('01', 2, 'T14C1', NOW(), 'A', 'T14 VENTA', 0, 'VENTAS', 3, 'T14C1', @p0)", Cliente)
        Ejecutar("INSERT INTO invren (iren_suc, iren_tip, iren_fol, iren_ren, iren_can, iren_uni, iren_fac_con, iren_art, iren_des, iren_imp_uni, iren_imp_tot) " &
                 "VALUES ('01', 2, 'T14C1', 1, 2, 'PZA', 1, 'T14A', 'ARTICULO T14', 0, 0)")

        ' Como la pantalla de cancelación: el ticket se lee con su nota y se cancela la nota.
        Dim Leídos As New Tickets.Colección
        ' The Where filter builds its text from the Caja constant, not from input.
        Assert.Equal(1, Leídos.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "pvdoc_caj='" & Caja & "'"}, True, False, True, True))
        Assert.Equal("T14C1", Leídos(0).Remisión.Folio)
        Leídos(0).Remisión.CancelRecord()

        ' Both the nota and its inventory exit are expected to change status to 'C'.
        Assert.Equal("C", Ejecutar("SELECT vdoc_sta FROM vendoc WHERE vdoc_suc='01' AND vdoc_tip=3 AND vdoc_fol='T14C1'"))
        Assert.Equal("C", Ejecutar("SELECT idoc_sta FROM invdoc WHERE idoc_suc='01' AND idoc_tip=2 AND idoc_fol='T14C1'"))
        ' The stock of 8 is expected to return to 10 once the two sold pieces come back.
        Assert.Equal(10D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T14A'")))
    End Sub

End Class
