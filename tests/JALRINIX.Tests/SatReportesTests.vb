Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos

''' <summary>
''' Catálogos del SAT y reportes guardados sobre la base sembrada por sql/crear-base.sh (MariaDB en
''' 127.0.0.1), por las clases de datos de la primera versión con el estado global del arranque.
''' </summary>
Public Class SatReportesTests

    ''' <summary>
    ''' Only the connection is set here; the data classes below take it from the global state.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
    End Sub

    <Fact>
    Public Sub CatálogoSatListaYEncuentraSusRenglones()
        Dim Aduanas As New Sat.Aduana.Colección
        ' FillRecords returns how many rows it loaded, and that number must equal a direct
        ' COUNT(*) of satadu.
        Assert.Equal(CInt(Valor("SELECT COUNT(*) FROM satadu")), Aduanas.FillRecords())
        Assert.Contains(Aduanas, Function(r) r.Código = "24" AndAlso r.Nombre.StartsWith("NUEVO LAREDO"))

        ' The Where clause names the table column sadu_nom, while the returned table exposes the
        ' code under the column Código.
        Dim Halladas = Aduanas.FillRecordsForFindRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "sadu_nom LIKE '%LAREDO%'"})
        Assert.Equal(1, Halladas.Rows.Count)
        Assert.Equal("24", Halladas.Rows(0)("Código"))
    End Sub

    <Fact>
    Public Sub CatálogoSatEditaSoloLoQueCambióYBorra()
        Valor("DELETE FROM sattipcom WHERE stco_cod=@p0", "Z")
        Dim Tipo As New Sat.TipoDeComprobante.Registro With {.Código = "Z", .Nombre = "PRUEBA"}
        Assert.Equal(1, Tipo.AddRecord())

        Dim Hallado As New Sat.TipoDeComprobante.Registro
        Assert.Equal(1, Hallado.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "stco_cod='Z'"}))
        ' Nothing has changed since FillRecord, so UpdateRecord affects 0 rows. After the name
        ' changes it affects 1 row.
        Assert.Equal(0, Hallado.UpdateRecord())
        Hallado.Nombre = "PRUEBA EDITADA"
        Assert.Equal(1, Hallado.UpdateRecord())
        Assert.Equal("PRUEBA EDITADA", Valor("SELECT stco_nom FROM sattipcom WHERE stco_cod=@p0", "Z"))

        ' DeleteRecord affects the one row, and the count below confirms the code is gone.
        Assert.Equal(1, Hallado.DeleteRecord())
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM sattipcom WHERE stco_cod=@p0", "Z"))
    End Sub

    <Fact>
    Public Sub ReporteSeGuardaYSeCarga()
        Valor("DELETE FROM reportes WHERE rep_nom=@p0", "PRUEBA007")
        Dim Nuevo As New Comunes.Reportes.Registro With {.Módulo = "VENREP", .Tipo = 1, .Nombre = "PRUEBA007",
            .Descripción = "Clientes", .Reporte = "<Reporte/>", .SQLPersonalizado = "SELECT vcli_cod FROM vencli"}
        Assert.Equal(1, Nuevo.AddRecord())
        ' AddRecord fills Código with the generated key, which is then used to reload the report
        ' and to delete it.
        Assert.True(Nuevo.Código > 0)

        Dim Cargado As New Comunes.Reportes.Registro
        Assert.Equal(1, Cargado.FillRecord(True, New ZenriTor.Core.Database.Parámetros With {.Where = "rep_cod=" & Nuevo.Código}))
        Assert.Equal("<Reporte/>", Cargado.Reporte)
        Assert.Equal("SELECT vcli_cod FROM vencli", Cargado.SQLPersonalizado)
        Valor("DELETE FROM reportes WHERE rep_cod=@p0", Nuevo.Código)
    End Sub

End Class
