Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos

''' <summary>
''' Sección Bancos sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1): cada
''' trabajo por las clases de datos de la primera versión, con el estado global que llenaría el
''' arranque tras la licencia.
''' </summary>
Public Class BancosTests

    Public Sub New()
        ' xUnit builds a new instance for every test, so each test starts with a fresh global
        ' connection from Cadena.
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
    End Sub

    <Fact>
    Public Sub AcreedorSeAgregaEncuentraEditaYElimina()
        ' Runs before inserting so that leftovers from an earlier failed run don't clash with the
        ' new codes. The last line of this test deletes T7B outside any Finally, so this line is
        ' what cleans up after a failure.
        Valor("DELETE FROM banacr WHERE bacr_cod IN ('T7A','T7B')")
        ' REPLACE makes rubro T7 exist with a known name whatever the seed holds, so the lookup of
        ' Hallado.Rubro.Nombre can be checked.
        Valor("REPLACE INTO bancfgrub (bcr_cod,bcr_nom) VALUES ('T7','RUBRO DE PRUEBA')")
        Dim Primero As New Acreedores.Registro With {.Código = "T7A", .Nombre = "ACREEDOR UNO"}
        Primero.Rubro.Código = "T7"
        Primero.Domicilio.Calle = "JUAREZ"
        Assert.Equal(1, Primero.AddRecord())
        ' The second creditor has no rubro or address, so it only serves to show that deleting T7A
        ' leaves T7B.
        Assert.Equal(1, New Acreedores.Registro With {.Código = "T7B", .Nombre = "ACREEDOR DOS"}.AddRecord())

        Dim Hallado As New Acreedores.Registro
        Assert.Equal(1, Hallado.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "bacr_cod='T7A'"}))
        Assert.Equal("JUAREZ", Hallado.Domicilio.Calle)
        Assert.Equal("RUBRO DE PRUEBA", Hallado.Rubro.Nombre)

        Hallado.Nombre = "ACREEDOR EDITADO"
        Assert.Equal(1, Hallado.UpdateRecord())
        Assert.Equal("ACREEDOR EDITADO", Valor("SELECT bacr_nom FROM banacr WHERE bacr_cod=@p0", "T7A"))

        Assert.Equal(1, Hallado.DeleteRecord())
        ' After T7A is deleted only T7B should match, so the count is 1. It is written as a Long
        ' because MySQL returns COUNT(*) as BIGINT.
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM banacr WHERE bacr_cod IN ('T7A','T7B')"))
        Valor("DELETE FROM banacr WHERE bacr_cod='T7B'")
    End Sub

    <Fact>
    Public Sub ElÚltimoDeVariosAcreedoresLeídosNoConservaDatosDelAnterior()
        Valor("REPLACE INTO bancfgrub (bcr_cod,bcr_nom) VALUES ('T7','RUBRO DE PRUEBA')")
        Valor("DELETE FROM banacr WHERE bacr_cod IN ('T7N','T7O')")
        ' T7N has a street and phone and T7O has NULL in both, so reading T7O after T7N shows
        ' whether the previous row's values carry over.
        Valor("INSERT INTO banacr (bacr_cod,bacr_rub,bacr_nom,bacr_cal,bacr_tel1) VALUES ('T7N','T7','ACREEDOR N','JUAREZ','5551234'),('T7O','T7','ACREEDOR O',NULL,NULL)")
        Try
            Dim Leído As New Acreedores.Registro
            ' FillRecord returns the row count (2), and with ORDER BY bacr_cod the record ends
            ' holding T7O, the last row read.
            Assert.Equal(2, Leído.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "bacr_cod IN ('T7N','T7O')", .OrderBy = "bacr_cod"}))
            Assert.Equal("T7O", Leído.Código)
            Assert.Equal("", Leído.Domicilio.Calle)
            Assert.Equal("", Leído.Teléfono1)
        Finally
            Valor("DELETE FROM banacr WHERE bacr_cod IN ('T7N','T7O')")
        End Try
    End Sub

    <Fact>
    Public Sub ParámetrosDeBancosSeGuardan()
        ' The raw column value is kept so the Finally block can restore it even if the update
        ' fails.
        Dim Antes = Valor("SELECT bcp_val_sal FROM bancfgpar")
        Dim Parámetros As New Configuración.Parámetros.Registro
        Assert.Equal(1, Parámetros.FillRecord())
        Parámetros.ValidarSaldo = Enumeraciones.TipoValidaciónEnum.Bloquear
        Try
            Assert.Equal(1, Parámetros.UpdateRecord())
            ' Bloquear is expected to be stored as 2 in bcp_val_sal.
            Assert.Equal(2, CInt(Valor("SELECT bcp_val_sal FROM bancfgpar")))
        Finally
            Valor("UPDATE bancfgpar SET bcp_val_sal=@p0", Antes)
        End Try
    End Sub

    <Fact>
    Public Sub LosTiposDeMovimientoDeBancosSeLeenYSeRenombran()
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        Dim Tipos As New Configuración.Movimientos.Colección
        Try
            Assert.True(Tipos.FillRecords() >= 2)
            ' Single throws if the seed has no movement type with code 2, or more than one.
            Dim Cheque = Tipos.Single(Function(t) t.Código = 2)
            Assert.Equal(Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo, Cheque.Tipo)
            Cheque.Nombre = "CHEQUE T7"
            Cheque.Abreviatura = "C7"
            ' Only type 2 was edited, and the assertion expects UpdateRecords to report 1.
            Assert.Equal(1, Tipos.UpdateRecords())
            Assert.Equal("CHEQUE T7", Valor("SELECT bcm_nom FROM bancfgmov WHERE bcm_cod=2"))
            Assert.Equal("C7", Valor("SELECT bcm_abr FROM bancfgmov WHERE bcm_cod=2"))
        Finally
            ' Puts back the seeded name and abbreviation so reruns and other tests find CHEQUE and
            ' CH.
            Valor("UPDATE bancfgmov SET bcm_nom='CHEQUE', bcm_abr='CH' WHERE bcm_cod=2")
        End Try
    End Sub

    <Fact>
    Public Sub UnaCuentaDeBancoSeCreaYSeLeeConSuBancoYSucursal()
        Valor("DELETE FROM bancta WHERE bcta_cod='T7C'")
        Dim Cuenta As New Cuentas.Registro With {.Código = "T7C", .Nombre = "CUENTA T7", .Folio = "000001", .Saldo = 500D}
        Cuenta.Sucursal.Código = "01"
        Cuenta.Banco.Código = "072"
        Try
            Assert.Equal(1, Cuenta.AddRecord())
            Dim Leída As New Cuentas.Registro
            Assert.Equal(1, Leída.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "bcta_cod='T7C'"}))
            Assert.Equal("CUENTA T7", Leída.Nombre)
            Assert.Equal("BANORTE", Leída.Banco.Nombre)
            Assert.Equal("01", Leída.Sucursal.Código)
            Assert.Equal(500D, Leída.Saldo)
            ' Builds the find statement with the [Alias] placeholder replaced by the table name,
            ' then checks that running it directly yields the code T7C.
            Assert.Equal("T7C", Valor(Cuentas.Registro.GetSentenciaSelectForFindRecord(Cuentas.Estructura.ListaCamposForFindRecordWithAlias.Replace("[Alias]", "bancta"), New ZenriTor.Core.Database.Parámetros With {.Where = "bcta_cod='T7C'"})))
        Finally
            Valor("DELETE FROM bancta WHERE bcta_cod='T7C'")
        End Try
    End Sub

End Class
