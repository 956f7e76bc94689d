Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta

''' <summary>
''' Punto de venta sobre la base sembrada por sql/crear-base.sh y sql/14-puntodeventa.sql:
''' cada trabajo por las clases de datos de la primera versión, con el estado global del arranque.
''' </summary>
Public Class PuntoDeVentaTests

    ''' <summary>
    ''' Every pvtatem row this class writes or deletes is filtered by this register value, which
    ''' keeps its cleanup limited to its own rows.
    ''' </summary>
    Private Const Caja As String = "T14"

    Public Sub New()
        ' xUnit creates a new instance for each fact, so every test replaces the global connection
        ' here; the record classes below are called without being given a connection.
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
    End Sub

    <Fact>
    Public Sub TicketEnEsperaSeGuardaSeRecuperaYSeBorra()
        ' Leftover rows from an earlier failed run are removed first, so the lookup below can
        ' match exactly one ticket.
        Valor("DELETE FROM pvtatem WHERE pvtem_caj=@p0", Caja)
        Dim Espera As New Temporales.Registro With {.Sucursal = "01", .Caja = Caja, .Nombre = "MESA 4", .Información = "ART1|2|10.00"}
        Assert.Equal(1, Espera.AddRecord())

        Dim Recuperado As New Temporales.Registro
        ' The filter is built by joining the constant register value into the SQL text.
        Assert.Equal(1, Recuperado.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "pvtem_caj='" & Caja & "' AND pvtem_nom='MESA 4'"}))
        Assert.Equal("ART1|2|10.00", Recuperado.Información)

        Assert.Equal(1, Recuperado.DeleteRecord())
        ' COUNT(*) comes back as a Long, so the expected value is 0L rather than 0.
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM pvtatem WHERE pvtem_caj=@p0", Caja))
    End Sub

    <Fact>
    Public Sub TiposDeMovimientoSeLeenYGuardanSoloLoCambiado()
        Dim Tipos As New Configuración.Movimientos.Colección
        Assert.Equal(1, Tipos.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "pvcm_cod=1"}))
        Dim Anterior = Tipos(0).Nombre
        ' Nothing has changed since FillRecords, so no rows are written; after one name change,
        ' exactly one is.
        Assert.Equal(0, Tipos.UpdateRecords())

        Tipos(0).Nombre = "VENTA EDITADA"
        Assert.Equal(1, Tipos.UpdateRecords())
        Assert.Equal("VENTA EDITADA", Valor("SELECT pvcm_nom FROM pvtacfgmov WHERE pvcm_cod=1"))
        ' Restores the seeded name for other tests; the result of this update is not checked.
        Tipos(0).Nombre = Anterior
        Tipos.UpdateRecords()
    End Sub

    <Fact>
    Public Sub UnTipoDeMovimientoCambiaDeCódigo()
        ' Codes 97 and 98 are cleared first so the insert cannot collide and the count for 98 ends
        ' at exactly 1.
        Valor("DELETE FROM pvtacfgmov WHERE pvcm_cod IN (97,98)")
        Valor("INSERT INTO pvtacfgmov (pvcm_cod, pvcm_nom) VALUES (97, 'PRUEBA')")
        Dim Tipos As New Configuración.Movimientos.Colección
        Assert.Equal(1, Tipos.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "pvcm_cod=97"}))
        ' The test expects the row loaded under code 97 to be rewritten under 98, with one
        ' affected row.
        Tipos(0).Código = 98
        Assert.Equal(1, Tipos.UpdateRecords())
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM pvtacfgmov WHERE pvcm_cod=98"))
        Valor("DELETE FROM pvtacfgmov WHERE pvcm_cod IN (97,98)")
    End Sub

    <Fact>
    Public Sub ParámetrosDePuntoDeVentaSeLeen()
        ' FillRecord takes no filter, so every row of pvtacfgpar is set; PagoTotalDefault is
        ' expected true from the seeded data.
        Valor("UPDATE pvtacfgpar SET pvcp_fac_art=@p0", "VARIOS")
        Dim Parámetros As New Configuración.Parámetros.Registro
        Assert.Equal(1, Parámetros.FillRecord())
        Assert.Equal("VARIOS", Parámetros.ArtículoFacturación)
        Assert.True(Parámetros.PagoTotalDefault)
        Valor("UPDATE pvtacfgpar SET pvcp_fac_art=''")
    End Sub

End Class
