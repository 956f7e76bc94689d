Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' La pantalla de vendedores (VENVEN) por su propio código, con el estado global que llenaría el arranque
''' tras la licencia (conexión, sucursal y usuario de trabajo) sobre la base de sql/crear-base.sh.
''' </summary>
<Collection("Vendedores")>
Public Class VentasVendedoresTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
    End Sub

    Private Shared Sub Ejecutar(Sql As String)
        Using Conexión As New MySql.Data.MySqlClient.MySqlConnection(Cadena), Comando As New MySql.Data.MySqlClient.MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Comando.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub AlAgregarUnVendedorLaPantallaDaElCódigoYPideElNombreParaAceptar()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Ventas.Vendedores With {
            .ClaveAutorizada = "VENVEN", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar}
        Ejecutar("REPLACE INTO venven (vven_cod, vven_nom) VALUES ('T7VZ000041', 'VENDEDOR T7 ULTIMO')")
        Try
            Pantalla.Show()
            ' Por su lugar en la pantalla: el código, el nombre y el botón Aceptar.
            Dim Código = Control(Pantalla, "ctrNombreSearchTextBox"), Nombre = Control(Pantalla, "ctrNotasTextBox")
            Dim Aceptar = Control(Pantalla, "ctrAceptarControlesTextBoxX")
            Esperar(Function() Código.Enabled)
            Assert.True(Código.Enabled)
            Assert.False(Nombre.Enabled)
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Assert.True(Nombre.Enabled)
            Assert.False(Código.Enabled)
            ' La pantalla propone el código que sigue al último guardado (T7VZ000041, puesto por la prueba).
            Assert.Equal("T7VZ000042", Código.Text)
            ' Sin nombre (o sólo espacios) no se puede aceptar; con nombre sí.
            Nombre.Text = "   "
            Assert.False(Aceptar.Enabled)
            Nombre.Text = "VENDEDOR T7"
            Assert.True(Aceptar.Enabled)
        Finally
            Pantalla.Dispose()
            Ejecutar("DELETE FROM venven WHERE vven_cod='T7VZ000041'")
        End Try
    End Sub

End Class
