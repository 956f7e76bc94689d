Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Generales

''' <summary>
''' Sección General sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1): cada
''' trabajo por las clases de datos de la primera versión, con el estado global que llenaría el
''' arranque tras la licencia.
''' </summary>
Public Class GeneralesTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with a fresh global
    ''' connection and security key.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        ' The same key is passed to Cifrar in the user test, so stored and expected passwords are
        ' encrypted alike.
        VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad = "zenritor"
    End Sub

    <Fact>
    Public Sub SucursalSeAgregaEncuentraEditaYElimina()
        ' Deleting first clears a row left by an interrupted run, so AddRecord can insert and
        ' return 1.
        Valor("DELETE FROM gensuc WHERE gsuc_cod=@p0", "T7")
        Dim Nueva As New Sucursales.Registro With {.Código = "T7", .Nombre = "SUCURSAL DE PRUEBA", .ClienteParaAplicaciones = "PUBLICO"}
        Nueva.Domicilio.Calle = "HIDALGO"
        Assert.Equal(1, Nueva.AddRecord())
        ' Reading the column with a raw query checks the insert itself, not the object's own
        ' state.
        Assert.Equal("SUCURSAL DE PRUEBA", Valor("SELECT gsuc_nom FROM gensuc WHERE gsuc_cod=@p0", "T7"))

        Dim Hallada As New Sucursales.Registro
        ' The Where text goes in as literal SQL, and FillRecord returns how many records it
        ' loaded.
        Assert.Equal(1, Hallada.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "gsuc_cod='T7'"}))
        Assert.Equal("HIDALGO", Hallada.Domicilio.Calle)

        Hallada.Nombre = "SUCURSAL EDITADA"
        Assert.Equal(1, Hallada.UpdateRecord())
        Assert.Equal("SUCURSAL EDITADA", Valor("SELECT gsuc_nom FROM gensuc WHERE gsuc_cod=@p0", "T7"))

        Assert.Equal(1, Hallada.DeleteRecord())
        ' COUNT(*) comes back from MySQL as a 64-bit value, so the expected zero is a Long.
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM gensuc WHERE gsuc_cod=@p0", "T7"))
    End Sub

    <Fact>
    Public Sub UsuarioSeAgregaCambiaContraseñaYSeElimina()
        Valor("DELETE FROM genusu WHERE gusu_cod=@p0", "T7")
        Dim Nuevo As New Usuarios.Registro With {.Código = "T7", .Nombre = "USUARIO DE PRUEBA",
            .Contraseña = ZenriTor.Core.Funciones.Seguridad.Cifrar("uno", "zenritor"),
            .Parámetros = ";SUCURSALESACCESO=01;SUCURSALINICIO=01;"}
        Assert.Equal(1, Nuevo.AddRecord())

        Dim Hallado As New Usuarios.Registro
        Assert.Equal(1, Hallado.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "gusu_cod='T7'"}))
        ' The assertion expects the value stored under the access-branches key of the
        ' semicolon-delimited parameter string.
        Assert.Equal("01", Hallado.GetAcciónParams(Constantes.AcciónSucursalesDeAcceso))

        Hallado.Contraseña = ZenriTor.Core.Funciones.Seguridad.Cifrar("dos", "zenritor")
        Assert.Equal(1, Hallado.UpdateRecord())
        ' Comparing against a second Cifrar call works only because the same text and key give the
        ' same result.
        Assert.Equal(ZenriTor.Core.Funciones.Seguridad.Cifrar("dos", "zenritor"), Valor("SELECT gusu_pas FROM genusu WHERE gusu_cod=@p0", "T7"))

        Assert.Equal(1, Hallado.DeleteRecord())
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM genusu WHERE gusu_cod=@p0", "T7"))
    End Sub

    <Fact>
    Public Sub GrupoSeAgregaYSusDerechosPasanAlUsuario()
        Valor("DELETE FROM gengpousu WHERE ggus_cod=@p0", "T7")
        Dim Grupo As New GruposUsuarios.Registro With {.Código = "T7", .Nombre = "GRUPO DE PRUEBA",
            .Parámetros = ";GENSUC=" & Constantes.ParámetroEliminar & ";"}
        Assert.Equal(1, Grupo.AddRecord())

        ' This user is never saved; it names group T7 in its parameters and starts with an empty
        ' GENSUC entry.
        Dim Usuario As New Usuarios.Registro With {.Código = "T7",
            .Parámetros = ";SUCURSALESACCESO=01;GRUPOSUSUARIO=T7;GENSUC=;"}
        Usuario.UpdateFromGrupo()
        ' Contains rather than Equal allows the merged GENSUC entry to carry more than the delete
        ' letter.
        Assert.Contains(Constantes.ParámetroEliminar, Usuario.GetAcciónParams("GENSUC"))
        Assert.Equal("01", Usuario.GetAcciónParams(Constantes.AcciónSucursalesDeAcceso))

        ' Only the group needs removing, since the user was never inserted.
        Assert.Equal(1, Grupo.DeleteRecord())
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod=@p0", "T7"))
    End Sub

End Class
