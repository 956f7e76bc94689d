Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos

''' <summary>
''' Documentos de bancos (Database/Módulos/Bancos/Documentos) sobre la base sembrada por
''' sql/crear-base.sh, con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class BancosDocumentosTests

    ''' <summary>
    ''' xUnit builds a new instance for each fact, so this runs before every test: it deletes the
    ''' T19 documents and the BANCOS folio counters, and REPLACE puts the account back at a balance
    ''' of 1000.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        Valor("DELETE FROM bandoc WHERE bdoc_cta='T19'")
        Valor("DELETE FROM folios WHERE fol_mod='BANCOS'")
        Valor("REPLACE INTO bancta (bcta_cod,bcta_suc,bcta_nom,bcta_fol,bcta_sal) VALUES ('T19','01','CUENTA T19','D-1',1000)")
    End Sub

    ''' <summary>
    ''' Opens a separate connection for each call and returns the first column of the first row.
    ''' </summary>
    Private Shared Function Valor(Sql As String) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Builds the document without saving it. Single throws unless exactly one configured movement
    ''' type has the given code.
    ''' </summary>
    Private Shared Function Documento(Tipo As Integer, Folio As String, Importe As Decimal) As Documentos.Registro
        Dim Tipos As New Configuración.Movimientos.Colección
        Tipos.FillRecords()
        Dim Registro As New Documentos.Registro With {.Folio = Folio, .Fecha = Now, .Estatus = Constantes.EstatusActivo,
                                                      .Importe = Importe, .Concepto = "T19 " & Folio}
        Registro.Tipo = Tipos.Single(Function(t) t.Código = Tipo)
        Registro.Cuenta.Código = "T19"
        Return Registro
    End Function

    <Fact>
    Public Sub CancelarUnChequeDevuelveSuImporteALaCuenta()
        ' Type 2 lowers the balance: 1000 − 300 = 700 after AddRecord. Cancelling must add the 300
        ' back to reach 1000.
        Dim Cheque = Documento(2, "C-7", 300D)
        Cheque.AddRecord()
        Assert.Equal(700D, CDec(Valor("SELECT bcta_sal FROM bancta WHERE bcta_cod='T19'")))

        Cheque.CancelRecord()
        Assert.Equal(1000D, CDec(Valor("SELECT bcta_sal FROM bancta WHERE bcta_cod='T19'")))
        ' Cancelling changes the document's status; the row itself is not deleted.
        Assert.Equal(Constantes.EstatusCancelado, Valor("SELECT bdoc_sta FROM bandoc WHERE bdoc_cta='T19' AND bdoc_fol='C-7'"))
    End Sub

End Class
