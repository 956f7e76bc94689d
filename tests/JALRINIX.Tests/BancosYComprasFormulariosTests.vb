Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Forms.Templates

''' <summary>
''' Pantallas de Bancos y Compras (movimientos, tipos de movimiento), abiertas como lo haría EjecutaAplicación
''' (el nombre de Aplicaciones.vb y su clave), sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1),
''' con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class BancosYComprasFormulariosTests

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

    ' Los controles por su nombre en el código (Name lo fijan a veces textos ocultos).
    Private Shared Function Control(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.GetType().GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Pantalla)
    End Function

    <Fact>
    Public Sub LaPantallaDeTiposDeMovimientoDeBancosRenombraUnTipo()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Bancos.Configuración.Movimientos With {.ClaveAutorizada = "BANCFGMOV", .DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edición}
        Try
            Pantalla.Show()
            Dim Lista As ListView = Control(Pantalla, "ctrListado")
            Esperar(Function() Lista.Items.Count > 0 AndAlso Control(Pantalla, "ctrNombre").Enabled)
            Assert.True(Lista.Items.Count >= 2)
            Lista.Items(1).Selected = True
            Control(Pantalla, "ctrNombre").Text = "CHEQUE T7F"
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() "CHEQUE T7F".Equals(Ejecutar("SELECT bcm_nom FROM bancfgmov WHERE bcm_cod=2")))
            Assert.Equal("CHEQUE T7F", Ejecutar("SELECT bcm_nom FROM bancfgmov WHERE bcm_cod=2"))
        Finally
            Pantalla.Dispose()
            Ejecutar("UPDATE bancfgmov SET bcm_nom='CHEQUE' WHERE bcm_cod=2")
        End Try
    End Sub

End Class
