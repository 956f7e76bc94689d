Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Inventarios.Existencias

    ' Inventarios: la pantalla de ajustes rápidos pide, late-bound, la existencia total de lo que
    ' cumple un filtro (sucursal y artículo) y la lee de ExistenciaTotal.
    Partial Public Class Registro

        ''' <summary>Existencia sumada de los renglones de invexi que cumplen Parámetros (0 si no hay).</summary>
        Public Property ExistenciaTotal As Decimal

        Public Function GetExistenciaTotal(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Decimal
            Dim Sentencia As String = ZenriTor.Core.Database.Funciones.GetSentenciaSelect("SELECT IFNULL(SUM(iexi_exi),0) FROM invexi", Parámetros)
            Using MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString()),
                  MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
                MySqlConexión.Open()
                ExistenciaTotal = CDec(MySqlComando.ExecuteScalar())
            End Using
            Return ExistenciaTotal
        End Function

    End Class

End Namespace
