Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Compras

''' <summary>
''' Sección Compras sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1): cada
''' trabajo por las clases de datos de la primera versión, con el estado global que llenaría el
''' arranque tras la licencia (conexión y sucursal de trabajo).
''' </summary>
Public Class ComprasTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor runs before every test. It
    ''' points the global connection at the seeded database and sets branch 01 as the working
    ''' branch. It also deletes every provider whose code starts with T7, so NuevoProveedor can
    ''' insert the same codes again.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        Ejecutar("DELETE FROM compro WHERE cpro_cod LIKE 'T7%'")
    End Sub

    ''' <summary>
    ''' Fills only the fields the tests need: code, fiscal name, a fixed RFC and 30 days of credit.
    ''' The test fails at once unless AddRecord reports exactly one record written.
    ''' </summary>
    Private Shared Function NuevoProveedor(Código As String, Nombre As String) As Proveedores.Registro
        Dim Proveedor As New Proveedores.Registro With {.Código = Código, .NombreFiscal = Nombre, .RFC = "XAXX010101000", .DíasDeCrédito = 30}
        Assert.Equal(1, Proveedor.AddRecord())
        Return Proveedor
    End Function

    <Fact>
    Public Sub LosParámetrosSeLeenYSeGuardan()
        ' FillRecord must report one record. The starting value is kept in Antes so the Finally
        ' block can write it back even when an assertion throws.
        Dim Parámetros As New Configuración.Parámetros.Registro
        Assert.Equal(1, Parámetros.FillRecord())
        Dim Antes = Parámetros.SolicitarDocumentos
        Try
            Parámetros.SolicitarDocumentos = Not Antes
            Assert.Equal(1, Parámetros.UpdateRecord())
            ' Ejecutar returns the first column of the first row through ExecuteScalar, so this
            ' checks the stored flag in comcfgpar itself and not through the data class.
            Assert.Equal(Not Antes, CBool(Ejecutar("SELECT ccp_sol_doc FROM comcfgpar")))
            ' Sin cambios no se escribe nada.
            Assert.Equal(0, Parámetros.UpdateRecord())
        Finally
            ' Antes is bound to @p0, so the flag goes back to its starting value whether the test
            ' passes or fails.
            Ejecutar("UPDATE comcfgpar SET ccp_sol_doc=@p0", Antes)
        End Try
    End Sub

    <Fact>
    Public Sub LosTiposDeMovimientoSeLeenConSuFolioYSeRenombran()
        ' The folio row for movement 2 of the purchases module in branch 01 is deleted and then
        ' inserted with next folio P0007. That makes the folio read back a known value whatever
        ' earlier runs left, and the Finally block removes the row again.
        Ejecutar("DELETE FROM folios WHERE fol_suc='01' AND fol_mod=@p0 AND fol_mov=2", Constantes.MóduloCompras)
        Ejecutar("INSERT INTO folios (fol_suc, fol_mod, fol_mov, fol_sig) VALUES ('01', @p0, 2, 'P0007')", Constantes.MóduloCompras)
        Dim Movimientos As New Configuración.Movimientos.Colección
        Try
            Assert.True(Movimientos.FillRecords() >= 2)
            ' Single throws if no movement has code 2 or if more than one does.
            Dim Pago = Movimientos.Single(Function(m) m.Código = 2)
            Assert.Equal("P0007", Pago.Folio)
            Assert.Equal(Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo, Pago.Tipo)
            Pago.Nombre = "PAGO T7"
            ' Only the name of that one entry changed, so UpdateRecords must report exactly one
            ' record written.
            Assert.Equal(1, Movimientos.UpdateRecords())
            Assert.Equal("PAGO T7", Ejecutar("SELECT ccm_nom FROM comcfgmov WHERE ccm_cod=2"))
        Finally
            Ejecutar("UPDATE comcfgmov SET ccm_nom='PAGO' WHERE ccm_cod=2")
            Ejecutar("DELETE FROM folios WHERE fol_suc='01' AND fol_mod=@p0 AND fol_mov=2", Constantes.MóduloCompras)
        End Try
    End Sub

    <Fact>
    Public Sub LaPantallaDeParámetrosGuardaLosCambios()
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Dim Antes = CBool(Ejecutar("SELECT ccp_sol_doc FROM comcfgpar"))
        ' The form opens in Modificar mode under key COMCFGPAR. The stored flag was read straight
        ' from the table first, so the checkbox can be compared with it and the row restored
        ' afterwards.
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Compras.Configuración.Parámetros With {
            .ClaveAutorizada = "COMCFGPAR", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Modificar}
        Try
            Pantalla.Show()
            ' Find with True searches nested containers and Single demands exactly one match. The
            ' control is held as Object, so Enabled and Value are resolved late-bound at run time.
            Dim Solicitar As Object = Pantalla.Controls.Find("ctrSolicitarDocumentos", True).Single()
            ' Esperar pumps messages for up to 10 seconds and returns without error when time runs
            ' out. The assertion after it is what reports a form that never enabled the control.
            Esperar(Function() Solicitar.Enabled)
            Assert.True(Solicitar.Enabled)
            Assert.Equal(Antes, CBool(Solicitar.Value))
            Solicitar.Value = Not Antes
            CType(Pantalla.Controls.Find("ctrGuardar", True).Single(), DevComponents.DotNetBar.ButtonX).PerformClick()
            ' The save counts as finished only once the form sets DialogResult to Yes; the table
            ' is checked after that.
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            Assert.Equal(Not Antes, CBool(Ejecutar("SELECT ccp_sol_doc FROM comcfgpar")))
        Finally
            Pantalla.Dispose()
            Ejecutar("UPDATE comcfgpar SET ccp_sol_doc=@p0", Antes)
        End Try
    End Sub

    <Fact>
    Public Sub LaPantallaDeTiposDeMovimientoGuardaUnNombre()
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Compras.Configuración.Movimientos With {
            .ClaveAutorizada = "COMCFGMOV", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Modificar}
        Try
            Pantalla.Show()
            Dim Listado = CType(Pantalla.Controls.Find("ctrListado", True).Single(), ListView)
            Esperar(Function() Listado.Items.Count >= 2)
            ' Each item's Tag is read late-bound for its Código. The item with code 2 is selected
            ' before the new name is typed.
            Dim Pago = Listado.Items.Cast(Of ListViewItem)().Single(Function(i) i.Tag.Código = 2)
            Pago.Selected = True
            Pantalla.Controls.Find("ctrNombre", True).Single().Text = "PAGO T7"
            CType(Pantalla.Controls.Find("ctrGuardar", True).Single(), DevComponents.DotNetBar.ButtonX).PerformClick()
            ' There is no dialog result to wait for here, so the wait polls the table until the
            ' new name appears. If ten seconds pass, the assertion reports the failure.
            Esperar(Function() "PAGO T7".Equals(Ejecutar("SELECT ccm_nom FROM comcfgmov WHERE ccm_cod=2")))
            Assert.Equal("PAGO T7", Ejecutar("SELECT ccm_nom FROM comcfgmov WHERE ccm_cod=2"))
        Finally
            Pantalla.Dispose()
            Ejecutar("UPDATE comcfgmov SET ccm_nom='PAGO', ccm_tip=2 WHERE ccm_cod=2")
        End Try
    End Sub

    ' Una factura (tipo 4, SumarAlSaldo) y un pago (tipo 5, DescontarDelSaldo) del proveedor, sin renglones ni aplicaciones.
    Private Shared Function Documento(Tipo As Integer, Folio As String, Proveedor As String, Total As Decimal) As Documentos.Registro
        ' All movement types are loaded, and Tipo becomes the loaded record whose Código matches
        ' the requested one. Single fails if that code is missing.
        Dim Tipos As New Configuración.Movimientos.Colección
        Tipos.FillRecords()
        Dim Registro As New Documentos.Registro With {.Folio = Folio, .Fecha = Now, .FechaDeVencimiento = Now, .Estatus = Constantes.EstatusActivo,
                                                      .SubTotal = Total, .Total = Total, .Saldo = Total}
        ' Sucursal and Proveedor get only their codes, set on the objects the record already
        ' holds.
        Registro.Sucursal.Código = "01"
        Registro.Tipo = Tipos.Single(Function(t) t.Código = Tipo)
        Registro.Proveedor.Código = Proveedor
        Return Registro
    End Function

    <Fact(Skip:="Texto oculto: guardar o cancelar una factura de compra mueve el saldo del proveedor con las sentencias de comsal que guarda a.ag (Compras/Saldos: ag.pfa, ag.pfh, ag.pex…), que no se decodifican: la factura no se guarda.")>
    Public Sub UnaFacturaSubeElSaldoDelProveedorYUnPagoLoBaja()
        ' Worked case: the 1160 invoice should leave the comsal balance at 1160. The 160 payment
        ' should then bring it to 1160 − 160 = 1000, with two comdoc rows for T7S.
        NuevoProveedor("T7S", "PROVEEDOR SALDO")
        Ejecutar("DELETE FROM comdoc WHERE cdoc_pro='T7S'")
        Ejecutar("DELETE FROM comsal WHERE csal_pro='T7S'")
        Try
            Documento(4, "T7F1", "T7S", 1160D).AddRecord()
            Assert.Equal(1160D, CDec(Ejecutar("SELECT csal_sal FROM comsal WHERE csal_suc='01' AND csal_pro='T7S'")))
            Documento(5, "T7P1", "T7S", 160D).AddRecord()
            Assert.Equal(1000D, CDec(Ejecutar("SELECT csal_sal FROM comsal WHERE csal_suc='01' AND csal_pro='T7S'")))
            ' MySQL returns COUNT(*) as a 64-bit integer, so the expected value must be 2L; a
            ' boxed Integer 2 would not be equal to it.
            Assert.Equal(2L, Ejecutar("SELECT COUNT(*) FROM comdoc WHERE cdoc_pro='T7S'"))
        Finally
            Ejecutar("DELETE FROM comdoc WHERE cdoc_pro='T7S'")
            Ejecutar("DELETE FROM comsal WHERE csal_pro='T7S'")
        End Try
    End Sub

End Class
