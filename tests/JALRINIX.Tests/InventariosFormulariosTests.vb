Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Pantallas de Inventarios (Formularios/Inventarios) abiertas como las abre su entrada del menú,
''' sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que
''' llenaría el arranque tras la licencia: conexión, sucursal 01, usuario ADMIN.
''' </summary>
Public Class InventariosFormulariosTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
    End Sub

    Private Shared Function Ejecutar(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    ' Atiende la pantalla (y su trabajo de fondo) hasta que se cumpla la condición o pasen 10 s.
    Private Shared Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub LaPantallaDeParámetrosGuardaLosCambios()
        Dim Antes = CBool(Ejecutar("SELECT icp_per_dup FROM invcfgpar"))
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Configuración.Parámetros With {
            .ClaveAutorizada = "INVCFGPAR", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar}
        Try
            Pantalla.Show()
            Dim Duplicados As Object = Pantalla.Controls.Find("ctrPermitirDuplicados", True).Single()
            ' Leídos los parámetros, la pantalla pasa a edición con el valor de la base.
            Esperar(Function() Duplicados.Enabled)
            Assert.True(Duplicados.Enabled)
            Assert.Equal(Antes, CBool(Duplicados.Value))
            Duplicados.Value = Not Antes
            CType(Pantalla.Controls.Find("ctrGuardar", True).Single(), DevComponents.DotNetBar.ButtonX).PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            Assert.Equal(Not Antes, CBool(Ejecutar("SELECT icp_per_dup FROM invcfgpar")))
        Finally
            Pantalla.Dispose()
            Ejecutar("UPDATE invcfgpar SET icp_per_dup=@p0", Antes)
        End Try
    End Sub

End Class
