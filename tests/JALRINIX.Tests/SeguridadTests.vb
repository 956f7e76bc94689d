Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' El acceso al sistema (Formularios.Seguridad, el que abre Principal) sobre la base sembrada por
''' sql/crear-base.sh: usuario ADMIN / admin, sucursal 01, con el estado global que llenaría
''' SeleccionarEmpresa tras la licencia.
''' </summary>
Public Class SeguridadTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with a fresh connection and
    ''' no working user or branch. The Null checks after a rejected login depend on this reset.
    ''' </summary>
    Public Sub New()
        With VariablesGlobales.EstructuraGlobal
            .MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
            .CadenaDeSeguridad = "zenritor"
            .UsuarioDeTrabajo = Nothing
            .SucursalDeTrabajo = Nothing
        End With
    End Sub

    ''' <summary>Llena la forma como lo haría el usuario y pulsa Aceptar; devuelve su mensaje.</summary>
    Private Shared Function Entrar(Usuario As String, Contraseña As String, Optional Sucursal As String = Nothing) As String
        Using Forma As New ZenriTor.JALRINIX.Formularios.Seguridad
            Forma.Show()
            ' Find with True also searches nested containers. Indexing (0) throws if the control
            ' is missing.
            Forma.Controls.Find("ctrUsuario", True)(0).Text = Usuario
            Forma.Controls.Find("ctrContraseña", True)(0).Text = Contraseña
            If Sucursal IsNot Nothing Then
                Dim Lista = DirectCast(Forma.Controls.Find("ctrSucursal", True)(0), ComboBox)
                ' First throws if no listed branch has that code, so the test fails there rather
                ' than at the login.
                Lista.SelectedItem = Lista.Items.OfType(Of ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro).First(Function(s) s.Código = Sucursal)
            End If
            ' An empty message after Aceptar means the login was accepted. Any text means it was
            ' rejected.
            Dim Mensaje = Forma.Controls.Find("ctrMensaje", True)(0)
            DirectCast(Forma.Controls.Find("ctrAceptar", True)(0), Button).PerformClick()
            Return Mensaje.Text
        End Using
    End Function

    <Fact>
    Public Sub ElUsuarioSembradoEntraASuSucursal()
        ' No branch is chosen here, so the expected branch 01 is whatever the form settles on for
        ' the seeded user.
        Assert.Equal("", Entrar("admin", "admin"))
        Assert.Equal("ADMIN", VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Código)
        Assert.Equal("01", VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código)
    End Sub

    <Fact>
    Public Sub UnaContraseñaIncorrectaSeRechaza()
        Assert.NotEqual("", Entrar("ADMIN", "otra"))
        Assert.Null(VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo)
    End Sub

    <Fact>
    Public Sub UnaSucursalFueraDeSuListaSeRechaza()
        ' REPLACE lets the seeding succeed even if rows from an interrupted earlier run are still
        ' there.
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(
            "REPLACE INTO gensuc (gsuc_cod,gsuc_nom) VALUES ('T8','SUCURSAL DE PRUEBA');" &
            "REPLACE INTO genusu (gusu_cod,gusu_nom,gusu_pas,gusu_par) VALUES ('T8','USUARIO DE PRUEBA',@pas,';SUCURSALESACCESO=01;SUCURSALINICIO=01;')", Conexión)
            ' The password is encrypted with the same key the constructor puts in
            ' CadenaDeSeguridad. With different keys, even the branch 01 login would fail.
            Comando.Parameters.AddWithValue("@pas", ZenriTor.Core.Funciones.Seguridad.Cifrar("t8", "zenritor"))
            Conexión.Open()
            Comando.ExecuteNonQuery()
            Try
                ' The parameters allow access only to branch 01. Branch T8 is rejected, and then
                ' the same credentials succeed with 01.
                Assert.NotEqual("", Entrar("T8", "t8", "T8"))
                Assert.Null(VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo)
                Assert.Equal("", Entrar("T8", "t8", "01"))
            Finally
                ' This runs in Finally on the still-open command, so the test rows are removed
                ' even when an assertion fails.
                Comando.CommandText = "DELETE FROM genusu WHERE gusu_cod='T8'; DELETE FROM gensuc WHERE gsuc_cod='T8'"
                Comando.ExecuteNonQuery()
            End Try
        End Using
    End Sub

End Class
