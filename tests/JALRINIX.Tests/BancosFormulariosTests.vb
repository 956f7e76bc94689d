Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Forms.Templates

''' <summary>
''' Pantallas de Bancos, por su propio código, sobre la base sembrada por sql/crear-base.sh (MariaDB en
''' 127.0.0.1), con el estado global que llenaría el arranque tras la licencia (conexión, sucursal y usuario).
''' </summary>
Public Class BancosFormulariosTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Ejecutar("DELETE FROM bancfgrub WHERE bcr_cod LIKE 'T7R%'")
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

    Private Shared Function Control(Pantalla As Form, Nombre As String) As Object
        Return Pantalla.Controls.Find(Nombre, True).Single()
    End Function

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
