Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios

''' <summary>
''' Documentos de inventario (Database/M_dulos/Inventarios/Documentos) sobre la base sembrada por
''' sql/crear-base.sh, con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class InventariosDocumentosTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        Ejecutar("INSERT IGNORE INTO invclf (iclf_cod, iclf_nom, iclf_dia_gar, iclf_app_inc) VALUES (@p0, @p1, 0, 0)", "T8", "CLASIFICACION T8")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T8%'")
        Ejecutar("DELETE FROM invexi WHERE iexi_art LIKE 'T8%'")
        Ejecutar("DELETE FROM invren WHERE iren_art LIKE 'T8%'")
        Ejecutar("DELETE FROM invdoc WHERE idoc_con LIKE 'T8%'")
    End Sub

    Private Shared Function Movimiento(Tipo As Integer, Artículo As String, Cantidad As Decimal, Costo As Decimal) As Documentos.Registro
        Dim Documento As New Documentos.Registro
        Documento.Sucursal.Código = "01"
        Assert.Equal(1, Documento.Tipo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "icm_cod = " & Tipo}))
        Documento.Folio = "T8-" & Tipo
        Documento.Fecha = Now
        Documento.Concepto = "T8 MOVIMIENTO"
        Documento.Renglones.Add(New Documentos.Renglones.Registro With {.Sucursal = "01", .Tipo = CShort(Tipo), .Renglón = 1, .Cantidad = Cantidad,
                                .Unidad = "PZA", .FactorDeConversión = 1, .Artículo = Artículo, .Descripción = "ARTICULO " & Artículo,
                                .ImporteUnitario = Costo, .ImporteTotal = Cantidad * Costo})
        Documento.Importe = Cantidad * Costo
        Return Documento
    End Function

    <Fact>
    Public Sub EntradaYSalidaCambianLaExistenciaPorSusCantidades()
        Dim Artículo As New Artículos.Registro With {.Código = "T8M", .Nombre = "ARTICULO T8M", .UnidadDeCompra = "PZA",
            .UnidadDeVenta = "PZA", .FactorDeConversión = 1, .Costo = 5D, .ControlDeExistencias = True}
        Artículo.Clasificación.Código = "T8"
        Assert.Equal(1, Artículo.AddRecord())

        Dim Entrada = Movimiento(1, "T8M", 10D, 7D)
        Entrada.AddRecord()
        Assert.Equal(10D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T8M'")))
        Assert.Equal(7D, CDec(Ejecutar("SELECT iart_cos FROM invart WHERE iart_cod='T8M'")))

        Dim Salida = Movimiento(2, "T8M", 4D, 7D)
        Salida.AddRecord()
        Assert.Equal(6D, CDec(Ejecutar("SELECT iexi_exi FROM invexi WHERE iexi_suc='01' AND iexi_art='T8M'")))
        Assert.Equal(2L, Ejecutar("SELECT COUNT(*) FROM invdoc WHERE idoc_con='T8 MOVIMIENTO'"))
    End Sub

End Class
