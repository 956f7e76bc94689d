Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Forms.Templates

''' <summary>
''' Pantallas de Bancos, por su propio código, sobre la base sembrada por sql/crear-base.sh (MariaDB en
''' 127.0.0.1), con el estado global que llenaría el arranque tras la licencia (conexión, sucursal y usuario).
''' </summary>
Public Class BancosFormulariosTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Ejecutar("DELETE FROM bancfgrub WHERE bcr_cod LIKE 'T7R%'")
    End Sub

    ' Abre la pantalla de rubros en la acción dada y pide el código tecleado (F6 / botón de búsqueda).
    Private Shared Function AbrirRubros(Acción As CatalogForm.DatabaseAcciónEnum, Código As String) As Form
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Bancos.Configuración.Rubros With {.ClaveAutorizada = "BANCFGRUB", .DatabaseAcción = Acción}
        Pantalla.Show()
        Dim CajaCódigo = Control(Pantalla, "ctrCódigo")
        Esperar(Function() CajaCódigo.Enabled)
        CajaCódigo.Text = Código
        CajaCódigo.PerformButtonCustomClick()
        Esperar(Function() Control(Pantalla, "ctrNombre").Enabled)
        Return Pantalla
    End Function

    <Fact>
    Public Sub LaPantallaDeRubrosAgregaUnRubroYLoRenombra()
        Dim Pantalla = AbrirRubros(CatalogForm.DatabaseAcciónEnum.Agregando, "T7R1")
        Try
            Dim Nombre = Control(Pantalla, "ctrNombre"), Guardar = Control(Pantalla, "ctrGuardar")
            Assert.True(Nombre.Enabled)
            ' Un nombre en blanco no se puede guardar.
            Nombre.Text = "   "
            Assert.False(Guardar.Enabled)
            Nombre.Text = "RUBRO T7 UNO"
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            Esperar(Function() "RUBRO T7 UNO".Equals(Ejecutar("SELECT bcr_nom FROM bancfgrub WHERE bcr_cod='T7R1'")))
            Assert.Equal("RUBRO T7 UNO", Ejecutar("SELECT bcr_nom FROM bancfgrub WHERE bcr_cod='T7R1'"))
        Finally
            Pantalla.Dispose()
        End Try

        ' En edición, el código tecleado trae el rubro y sólo cambia su nombre.
        Pantalla = AbrirRubros(CatalogForm.DatabaseAcciónEnum.Editando, "T7R1")
        Try
            Dim Nombre = Control(Pantalla, "ctrNombre")
            Assert.Equal("RUBRO T7 UNO", Nombre.Text)
            Nombre.Text = "RUBRO T7 EDITADO"
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() "RUBRO T7 EDITADO".Equals(Ejecutar("SELECT bcr_nom FROM bancfgrub WHERE bcr_cod='T7R1'")))
            Assert.Equal("RUBRO T7 EDITADO", Ejecutar("SELECT bcr_nom FROM bancfgrub WHERE bcr_cod='T7R1'"))
            Assert.Equal(1L, Ejecutar("SELECT COUNT(*) FROM bancfgrub WHERE bcr_cod LIKE 'T7R%'"))
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

End Class
