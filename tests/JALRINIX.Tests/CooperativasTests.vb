Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Secciones Cooperativas y Restaurantes sobre la base sembrada por sql/crear-base.sh (MariaDB en
''' 127.0.0.1), por las clases de datos de la primera versión.
''' </summary>
Public Class CooperativasTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
    End Sub

    Private Shared Function Valor(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub ParámetrosDeRestaurantesSeGuardan()
        Dim Antes = Valor("SELECT rcp_cfg_srv_tip FROM rescfgpar")
        Dim Parámetros As New ZenriTor.JALRINIX.Database.Módulos.Restaurantes.Configuración.Parámetros.Registro
        Assert.Equal(1, Parámetros.FillRecord())
        Parámetros.TipoVentaServidor = 3
        Try
            Assert.Equal(1, Parámetros.UpdateRecord())
            Assert.Equal(3, CInt(Valor("SELECT rcp_cfg_srv_tip FROM rescfgpar")))
        Finally
            Valor("UPDATE rescfgpar SET rcp_cfg_srv_tip=@p0", Antes)
        End Try
    End Sub

End Class
