Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas

''' <summary>
''' Documentos de venta con renglones, saldos del cliente y aplicación de pagos
''' (Database/Módulos/Ventas/Documentos y Aplicaciones) sobre la base sembrada por sql/crear-base.sh,
''' con el estado global que llenaría el arranque tras la licencia. Cliente propio T10VD.
''' </summary>
Public Class VentasDocumentosTests

    ''' <summary>
    ''' Every row this class creates or deletes is keyed by this client code, so the constructor's
    ''' cleanup touches only this client's documents, lines, applications and balance.
    ''' </summary>
    Private Const Cliente As String = "T10VD"
    ''' <summary>
    ''' Type 7 is seeded in the constructor with vcm_tip 1, and the tests expect a document of this
    ''' type to add its total to the client's balance.
    ''' </summary>
    Private Const TipoCargo As Integer = 7

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the global connection and branch are set again
    ''' and the client's rows are cleared before every test.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        ' Tipos de documento de venta propios: 7 nota de cargo suma al saldo, 5 pago lo descuenta. (Remisiones
        ' y facturas, tipos 3 y 4, leen cada artículo con Artículos.FillRecord, cuya lectura de parámetros
        ' especiales es texto oculto: no se pueden guardar aquí.)
        Ejecutar("INSERT IGNORE INTO vencfgmov (vcm_cod, vcm_nom, vcm_abr, vcm_tip, vcm_rep) VALUES (7,'NOTA DE CARGO','CAR',1,0),(5,'PAGO','PAG',2,0)")
        ' INSERT IGNORE keeps an existing client or type row, so reruns do not fail on duplicate
        ' keys.
        Ejecutar("INSERT IGNORE INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES (@p0, 'CLIENTE T10VD', 'XAXX010101000', '01', '01', '616')", Cliente)
        ' Lines, applications, documents and the balance row left by earlier runs are removed, so
        ' row counts and balances start from nothing.
        Ejecutar("DELETE FROM venren WHERE vren_cli=@p0", Cliente)
        Ejecutar("DELETE FROM venapl WHERE vapl_ref_cli=@p0", Cliente)
        Ejecutar("DELETE FROM vendoc WHERE vdoc_cli=@p0", Cliente)
        Ejecutar("DELETE FROM vensal WHERE vsal_cli=@p0", Cliente)
    End Sub

    Private Shared Function Saldo() As Decimal
        Dim Valor = Ejecutar("SELECT vsal_sal FROM vensal WHERE vsal_suc='01' AND vsal_cli=@p0", Cliente)
        ' A client with no vensal row for branch 01 yields Nothing, and a NULL column yields
        ' DBNull; both read as 0 instead of failing in CDec.
        Return If(Valor Is Nothing OrElse IsDBNull(Valor), 0D, CDec(Valor))
    End Function

    ''' <summary>
    ''' Tax is computed from the rate, but retentions are passed as amounts for the whole line. For
    ''' example, 2 × 100 at 0.16 with ISR 20 and IVA 21.33 gives subtotal 200, tax 32 and total
    ''' 190.67.
    ''' </summary>
    Private Shared Function Renglón(Número As Integer, Cantidad As Decimal, Precio As Decimal, Tasa As Decimal,
                                    Optional RetenciónISR As Decimal = 0D, Optional RetenciónIVA As Decimal = 0D) As Documentos.Renglones.Registro
        Dim R As New Documentos.Renglones.Registro With {.Sucursal = "01", .Cliente = Cliente, .Renglón = Número, .Cantidad = Cantidad,
            .Unidad = "PZA", .Descripción = "SERVICIO " & Número, .SubTotalUnitario = Precio, .ImpuestoUnitario = Precio * Tasa,
            .SubTotalTotal = Cantidad * Precio, .ImpuestoTotal = Cantidad * Precio * Tasa,
            .ISRRetenido = RetenciónISR, .IVARetenido = RetenciónIVA}
        R.Total = R.SubTotalTotal + R.ImpuestoTotal - R.ISRRetenido - R.IVARetenido
        R.Artículo.Código = "T10SERV"
        Return R
    End Function

    ''' <summary>
    ''' The header amounts are the sums of the line amounts, so the document total always equals the
    ''' sum of the line totals. Saldo starts equal to Total, so an unpaid document carries its whole
    ''' amount.
    ''' </summary>
    Private Shared Function Documento(Tipo As Integer, ParamArray Renglones() As Documentos.Renglones.Registro) As Documentos.Registro
        Dim D As New Documentos.Registro
        D.Sucursal.Código = "01"
        ' FillRecord returns the number of rows read, so 1 confirms that the type seeded in the
        ' constructor exists.
        Assert.Equal(1, D.Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = " & Tipo}))
        D.Cliente.Código = Cliente
        D.Cliente.NombreFiscal = "CLIENTE T10VD"
        D.Fecha = Now
        D.Estatus = "A"
        D.MétodoDePago.Código = "PUE"
        For Each R In Renglones
            ' Each line takes the document's type, so lines and header are saved under the same
            ' type.
            R.Tipo = CShort(Tipo)
            D.Renglones.Add(R)
            D.SubTotal += R.SubTotalTotal
            D.Impuesto += R.ImpuestoTotal
            D.ISRRetenido += R.ISRRetenido
            D.IVARetenido += R.IVARetenido
        Next
        D.Total = D.SubTotal + D.Impuesto - D.ISRRetenido - D.IVARetenido
        D.Saldo = D.Total
        Return D
    End Function

    <Fact>
    Public Sub DocumentoConVariosRenglonesSeGuardaYMueveElSaldoPorSuTotal()
        ' 2x100 + 1x50 (IVA 16 %) + 3x10 (tasa 0): subtotal 280, impuestos 40; retenciones ISR 25 e IVA 26.67.
        Dim Cargo = Documento(TipoCargo, Renglón(1, 2D, 100D, 0.16D, 20D, 21.33D), Renglón(2, 1D, 50D, 0.16D, 5D, 5.34D), Renglón(3, 3D, 10D, 0D))
        ' Folio is never set here, so the queries below rely on AddRecord filling it.
        Cargo.AddRecord()

        ' The shared WHERE clause takes @p0..@p2 in the order of the extra arguments given to
        ' Ejecutar.
        Dim Fila = "FROM vendoc WHERE vdoc_cli=@p0 AND vdoc_tip=@p1 AND vdoc_fol=@p2"
        Assert.Equal(3L, Ejecutar("SELECT COUNT(*) FROM venren WHERE vren_cli=@p0 AND vren_fol=@p1", Cliente, Cargo.Folio))
        Assert.Equal(280D, CDec(Ejecutar("SELECT vdoc_sub " & Fila, Cliente, TipoCargo, Cargo.Folio)))
        Assert.Equal(40D, CDec(Ejecutar("SELECT vdoc_imp " & Fila, Cliente, TipoCargo, Cargo.Folio)))
        Assert.Equal(25D, CDec(Ejecutar("SELECT vdoc_isr_ret " & Fila, Cliente, TipoCargo, Cargo.Folio)))
        Assert.Equal(26.67D, CDec(Ejecutar("SELECT vdoc_iva_ret " & Fila, Cliente, TipoCargo, Cargo.Folio)))
        Assert.Equal(268.33D, CDec(Ejecutar("SELECT vdoc_tot " & Fila, Cliente, TipoCargo, Cargo.Folio)))
        Assert.Equal(268.33D, CDec(Ejecutar("SELECT SUM(vren_tot) FROM venren WHERE vren_cli=@p0 AND vren_fol=@p1", Cliente, Cargo.Folio)))
        ' The client had no balance, so this charge alone takes it from 0 to 268.33.
        Assert.Equal(268.33D, Saldo())
    End Sub

    <Fact>
    Public Sub PagoAplicadoBajaElSaldoDelClienteYDelDocumento()
        ' 500 × 1.16 = 580 plus 100 at rate 0 gives 680.
        Dim Cargo = Documento(TipoCargo, Renglón(1, 1D, 500D, 0.16D), Renglón(2, 1D, 100D, 0D))
        Cargo.AddRecord()
        Assert.Equal(680D, Saldo())

        ' The payment has no lines; its amount reaches the charge only through the application
        ' below.
        Dim Pago As New Documentos.Registro
        Pago.Sucursal.Código = "01"
        Assert.Equal(1, Pago.Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vcm_cod = 5"}))
        Pago.Cliente.Código = Cliente
        Pago.Fecha = Now
        Pago.Estatus = "A"
        Pago.MétodoDePago.Código = "PUE"
        Pago.SubTotal = 300D
        Pago.Total = 300D
        Pago.Aplicaciones = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Colección
        ' This application takes 300 from a previous balance of 680, so both the client balance
        ' and the charge's balance should fall to 380.
        Dim Aplicación As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Registro With {.Sucursal = "01", .ReferenciaSucursal = "01", .ReferenciaTipo = TipoCargo,
            .ReferenciaFolio = Cargo.Folio, .ReferenciaCliente = Cliente, .Importe = 300D, .NúmeroDeParcialidad = 1, .SaldoAnterior = 680D}
        Pago.Aplicaciones.Add(Aplicación)
        Pago.AddRecord()

        Assert.Equal(380D, Saldo())
        Assert.Equal(380D, CDec(Ejecutar("SELECT vdoc_sal FROM vendoc WHERE vdoc_cli=@p0 AND vdoc_tip=@p1 AND vdoc_fol=@p2", Cliente, TipoCargo, Cargo.Folio)))
        Assert.Equal(Pago.Folio, CStr(Ejecutar("SELECT vapl_fol FROM venapl WHERE vapl_ref_cli=@p0 AND vapl_ref_fol=@p1 AND vapl_tip=5", Cliente, Cargo.Folio)))
        ' One application was saved with partial number 1, so the next partial number for this
        ' charge is 2.
        Assert.Equal(2, Aplicación.GetNextNúmeroDeParcialidad("01", TipoCargo, Cargo.Folio))
    End Sub

    <Fact>
    Public Sub DocumentoGuardadoSeLeeConSuTipoClienteYVendedor()
        ' Registro.FillRecord lee con CAMPOS_LISTA_FE (Ventas formularios): encabezado, tipo con su folio, cliente, vendedor.
        ' (Los renglones aún no: su lector pide las columnas del artículo y su FROM es solo venren.)
        Dim Cargo = Documento(TipoCargo, Renglón(1, 2D, 100D, 0.16D), Renglón(2, 1D, 50D, 0D))
        Cargo.Vendedor.Código = "V1"
        Cargo.AddRecord()

        Dim Leído As New Documentos.Registro
        ' The filter is built by concatenation from this class's own constants, and the lines are
        ' not read.
        Assert.Equal(1, Leído.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "vdoc_cli='" & Cliente & "' AND vdoc_tip=" & TipoCargo & " AND vdoc_fol='" & Cargo.Folio & "'"}, FillRenglones:=False))
        ' 2 × 100 × 1.16 = 232 plus 50 at rate 0 gives 282.
        Assert.Equal(282D, Leído.Total)
        Assert.Equal("CAR", Leído.Tipo.Abreviatura)
        Assert.Equal("CLIENTE T10VD", Leído.Cliente.NombreFiscal)
        Assert.Equal("PUE", Leído.MétodoDePago.Código)
        Assert.Equal("V1", Leído.Vendedor.Código)
        Dim Lista As New Documentos.Colección
        ' The constructor removed earlier documents, so this client has exactly the one saved
        ' above.
        Assert.Equal(1, Lista.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "vdoc_cli='" & Cliente & "'"}))
    End Sub

End Class
