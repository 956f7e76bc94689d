Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios

''' <summary>
''' Sección Inventarios sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1): cada
''' trabajo por las clases de datos de la primera versión, con el estado global que llenaría el
''' arranque tras la licencia (conexión y sucursal de trabajo).
''' </summary>
Public Class InventariosTests

    ''' <summary>
    ''' Only the connection and the work branch are set, since these tests go through the data
    ''' classes without opening screens. The T7 prefix keeps their rows apart from the T6 rows of
    ''' the screen tests.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        Ejecutar("INSERT IGNORE INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc) VALUES (@p0, @p1, 0, 0)", "T7", "CLASIFICACION T7")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T7%'")
        Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T7%'")
        Ejecutar("DELETE FROM invexi WHERE iexi_art LIKE 'T7%'")
        Ejecutar("DELETE FROM invren WHERE iren_art LIKE 'T7%'")
        Ejecutar("DELETE FROM invser WHERE iser_art LIKE 'T7%'")
        Ejecutar("DELETE FROM invserhis WHERE iserh_art LIKE 'T7%'")
        Ejecutar("DELETE FROM invdoc WHERE idoc_con LIKE 'T7%'")
    End Sub

    Private Shared Function NuevoArtículo(Código As String, Costo As Decimal) As Artículos.Registro
        Dim Artículo As New Artículos.Registro With {.Código = Código, .Nombre = "ARTICULO " & Código, .UnidadDeCompra = "PZA",
            .UnidadDeVenta = "PZA", .FactorDeConversión = 1, .Costo = Costo, .ControlDeExistencias = True}
        Artículo.Clasificación.Código = "T7"
        Assert.Equal(1, Artículo.AddRecord())
        Return Artículo
    End Function

    <Fact>
    Public Sub NúmeroDeSerieSeRegistraUnaSolaVezPorArtículo()
        NuevoArtículo("T7S", 10D)
        Assert.Equal(1, New Series.Registro With {.Artículo = "T7S", .Serie = "SN-0001", .EnSucursal = "01"}.AddRecord())
        ' The repeated article and serial pair is rejected by the database itself, which surfaces
        ' as a MySqlException rather than a return value.
        Assert.Throws(Of MySqlException)(Function() New Series.Registro With {.Artículo = "T7S", .Serie = "SN-0001", .EnSucursal = "01"}.AddRecord())

        Dim Lista As New Series.Colección
        ' FillRecords returns the rows loaded, and the collection's UpdateRecords and
        ' DeleteRecords then act on those loaded records and return how many they changed.
        Assert.Equal(1, Lista.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "iser_art='T7S'"}))
        Lista(0).EnSucursal = "02"
        Assert.Equal(1, Lista.UpdateRecords())
        Assert.Equal("02", Ejecutar("SELECT iser_suc FROM invser WHERE iser_art=@p0 AND iser_ser=@p1", "T7S", "SN-0001"))
        Assert.Equal(1, Lista.DeleteRecords())
        Assert.Equal(0L, Ejecutar("SELECT COUNT(*) FROM invser WHERE iser_art=@p0", "T7S"))
    End Sub

    <Fact>
    Public Sub LaBúsquedaDeArtículosConAliasSeConsulta()
        NuevoArtículo("T7F", 10D)
        ' The aliased field list has [Alias] replaced by the table name, and the built SELECT runs
        ' directly, so its first column must be the article code.
        Assert.Equal("T7F", Ejecutar(Artículos.Registro.GetSentenciaSelectForFindRecord(Artículos.Estructura.ListaCamposForFindRecordWithAlias.Replace("[Alias]", "invart"), New ZenriTor.Core.Database.Parámetros With {.Where = "iart_cod='T7F'"})))
    End Sub

    <Fact>
    Public Sub PrecioPorListaTomaElMargenDelArtículoAntesQueElDeSuClasificaciónYElDeLaLista()
        Dim Lista As New ListaDePrecios.Nombres.Registro With {.Código = 1, .Margen = 10D, .Tipo = Enumeraciones.TipoMargenEnum.Porcentaje}
        Dim Márgenes As New ListaDeMárgenes.Colección From {
            New ListaDeMárgenes.Registro With {.ListaDePrecios = 1, .Catálogo = "Clasificación", .CódigoRegistro = "T7", .Margen = 20D, .Tipo = Enumeraciones.TipoMargenEnum.Porcentaje},
            New ListaDeMárgenes.Registro With {.ListaDePrecios = 1, .Catálogo = "Artículo", .CódigoRegistro = "T7A", .Margen = 5D, .Tipo = Enumeraciones.TipoMargenEnum.Importe}}

        ' The article's own entry wins: T7A gets a fixed amount of 5, so 100 + 5 = 105. T7B has no
        ' entry but class T7 does, 20%, giving 120. T7C's class OTRA has none, so the list's 10%
        ' gives 110.
        Assert.Equal(105.0, Artículos.Registro.CalcularPrecioCostoMasMargen("T7A", "T7", 100.0, Lista, Márgenes), 6)
        Assert.Equal(120.0, Artículos.Registro.CalcularPrecioCostoMasMargen("T7B", "T7", 100.0, Lista, Márgenes), 6)
        Assert.Equal(110.0, Artículos.Registro.CalcularPrecioCostoMasMargen("T7C", "OTRA", 100.0, Lista, Márgenes), 6)
    End Sub

    <Fact>
    Public Sub DescuentosSóloGrabanLosQueCambiaron()
        Dim Primero As New Descuentos.Registro With {.Sucursal = "01", .Orden = 1, .Clasificación = "T7", .Artículo = "", .Tipo = "", .Giro = "",
            .Porcentaje = 5D, .FechaInicio = New Date(2026, 1, 1), .FechaFinal = New Date(2026, 12, 31)}
        Dim Segundo As New Descuentos.Registro With {.Sucursal = "01", .Orden = 2, .Clasificación = "", .Artículo = "T7D", .Tipo = "", .Giro = "",
            .Porcentaje = 8D, .FechaInicio = New Date(2026, 1, 1), .FechaFinal = New Date(2026, 12, 31)}
        Try
            ' Cada alta toma la clave que asigna la tabla.
            Assert.Equal(1, Primero.AddRecord())
            Assert.Equal(1, Segundo.AddRecord())
            ' Codes come from the table on insert, so the second one is higher.
            Assert.True(Segundo.Código > Primero.Código)

            Dim Lista As New Descuentos.Colección
            Lista.FillRecords(New ZenriTor.Core.Database.Parámetros With {.Where = "idsc_cod IN (" & Primero.Código & "," & Segundo.Código & ")", .OrderBy = "idsc_ord"})
            Assert.Equal(2, Lista.Count)
            Lista(1).Porcentaje = 12.5D
            ' Sólo el descuento que cambió se graba.
            Assert.Equal(1, Lista.UpdateRecords())
            Assert.Equal(5D, CDec(Ejecutar("SELECT idsc_por FROM invdesc WHERE idsc_cod=@p0", Primero.Código)))
            Assert.Equal(12.5D, CDec(Ejecutar("SELECT idsc_por FROM invdesc WHERE idsc_cod=@p0", Segundo.Código)))
            ' After a save nothing counts as changed any more, so a second UpdateRecords writes no
            ' rows.
            Assert.Equal(0, Lista.UpdateRecords())
        Finally
            ' The constructor never clears invdesc, so these rows are removed by their assigned
            ' codes even when an assert fails.
            Ejecutar("DELETE FROM invdesc WHERE idsc_cod IN (@p0, @p1)", Primero.Código, Segundo.Código)
        End Try
    End Sub

    <Fact>
    Public Sub UnTraspasoCanceladoSinReleerloDevuelveLaExistenciaALaSucursalQueLoEnvió()
        Ejecutar("INSERT IGNORE INTO gensuc (gsuc_cod, gsuc_nom) VALUES ('T7', 'SUCURSAL T7')")
        ' Movement types 5 and 6 are added only if missing; the cleanup deletes them only when the
        ' name starts with T7, so existing types of those codes survive.
        Ejecutar("INSERT IGNORE INTO invcfgmov (icm_cod, icm_nom, icm_abr, icm_tip, icm_rep) VALUES (5, 'T7 SALIDA POR TRASPASO', 'ST', 2, 0), (6, 'T7 ENTRADA POR TRASPASO', 'ET', 1, 0)")
        Try
            NuevoArtículo("T7T", 10D)
            Dim Traspaso As New Documentos.Registro With {.Folio = "T7T01", .Fecha = New Date(2026, 3, 1), .Concepto = "T7 TRASPASO", .Importe = 30D}
            Traspaso.Sucursal.Código = "01"
            Assert.Equal(1, Traspaso.Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "icm_cod = 5"}))
            Traspaso.Renglones.Add(New Documentos.Renglones.Registro With {.Sucursal = "01", .Tipo = 5, .Folio = "T7T01", .Renglón = 1, .Cantidad = 3D,
                .Unidad = "PZA", .FactorDeConversión = 1, .Artículo = "T7T", .Descripción = "ARTICULO T7T", .ImporteUnitario = 10D, .ImporteTotal = 30D})
            ' Sent to branch T7. Branch 01 had no stock row for T7T, so the exit of 3 leaves it at
            ' -3.
            Traspaso.AddRecord(New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "T7"})
            Assert.Equal(-3D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T7T'")))

            ' The cancel runs on the same in-memory document, not a reloaded one, and must still
            ' return the 3 units to the sending branch.
            Traspaso.CancelRecord()
            Assert.Equal(0D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T7T'")))
        Finally
            Ejecutar("DELETE FROM invren WHERE iren_art LIKE 'T7%'")
            Ejecutar("DELETE FROM invdoc WHERE idoc_con LIKE 'T7%'")
            ' Removes the folio rows that the transfer's types 5 and 6 left in either branch.
            Ejecutar("DELETE FROM folios WHERE fol_suc IN ('01', 'T7') AND fol_mov IN (5, 6)")
            Ejecutar("DELETE FROM invcfgmov WHERE icm_cod IN (5, 6) AND icm_nom LIKE 'T7%'")
            Ejecutar("DELETE FROM gensuc WHERE gsuc_cod='T7'")
        End Try
    End Sub

End Class
