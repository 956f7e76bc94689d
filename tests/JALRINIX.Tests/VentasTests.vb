Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas

''' <summary>
''' Sección Ventas sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1): cada
''' trabajo por las clases de datos de la primera versión, con el estado global que llenaría el
''' arranque tras la licencia.
''' </summary>
Public Class VentasTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with the global connection,
    ''' the security string and branch 01 set here.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad = "zenritor"
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
    End Sub

    <Fact>
    Public Sub TipoYGiroDeClienteSeAgreganYEliminan()
        ' Both deletes clear rows left with code T7 by an earlier failed run, so each AddRecord
        ' below can report exactly one inserted row.
        Valor("DELETE FROM vencfgtip WHERE vct_cod=@p0", "T7")
        Valor("DELETE FROM vencfggir WHERE vcg_cod=@p0", "T7")
        Dim Tipo As New Configuración.Tipos.Registro With {.Código = "T7", .Nombre = "MAYORISTA"}
        Assert.Equal(1, Tipo.AddRecord())
        Dim Giro As New Configuración.Giros.Registro With {.Código = "T7", .Nombre = "FERRETERIA"}
        Assert.Equal(1, Giro.AddRecord())
        ' The names are read back with plain SQL rather than through the data classes, so the
        ' check covers what AddRecord actually wrote.
        Assert.Equal("MAYORISTA", Valor("SELECT vct_nom FROM vencfgtip WHERE vct_cod=@p0", "T7"))
        Assert.Equal("FERRETERIA", Valor("SELECT vcg_nom FROM vencfggir WHERE vcg_cod=@p0", "T7"))
        Assert.Equal(1, Tipo.DeleteRecord())
        Assert.Equal(1, Giro.DeleteRecord())
    End Sub

    <Fact>
    Public Sub TiposDeMovimientoSeLeenConSuFolioYSeEditan()
        ' The folio row for branch 01, the sales module and movement 2 is reset to P0007, so the
        ' Folio loaded by FillRecords has a known value.
        Valor("DELETE FROM folios WHERE fol_suc='01' AND fol_mod=@p0 AND fol_mov=2", ZenriTor.JALRINIX.Módulos.Constantes.MóduloVentas)
        Valor("INSERT INTO folios (fol_suc,fol_mod,fol_mov,fol_sig) VALUES ('01',@p0,2,'P0007')", ZenriTor.JALRINIX.Módulos.Constantes.MóduloVentas)
        Dim Tipos As New Configuración.Movimientos.Colección
        Try
            Assert.True(Tipos.FillRecords(New ZenriTor.Core.Database.Parámetros With {.OrderBy = "vcm_cod"}) >= 2)
            ' Cast(Of Object) makes the lambda late-bound, so Código, Nombre and Folio are
            ' resolved at run time; First throws if movement 2 is not in the seed.
            Dim Pago = Tipos.Cast(Of Object)().First(Function(t) t.Código = 2)
            Assert.Equal("PAGO", Pago.Nombre)
            Assert.Equal("P0007", Pago.Folio)

            Pago.Nombre = "ABONO"
            Assert.Equal(1, Tipos.UpdateRecords())
            Assert.Equal("ABONO", Valor("SELECT vcm_nom FROM vencfgmov WHERE vcm_cod=2"))
        Finally
            ' Finally restores the seeded name PAGO and drops the folio row even when an assertion
            ' fails, so later runs see the seed.
            Valor("UPDATE vencfgmov SET vcm_nom='PAGO' WHERE vcm_cod=2")
            Valor("DELETE FROM folios WHERE fol_suc='01' AND fol_mod=@p0 AND fol_mov=2", ZenriTor.JALRINIX.Módulos.Constantes.MóduloVentas)
        End Try
    End Sub

End Class
