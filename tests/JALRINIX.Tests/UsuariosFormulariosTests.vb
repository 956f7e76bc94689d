Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Grupos de usuarios (Formularios/Generales/GruposUsuarios) abierto como su entrada del menú
''' (GENGPOUSU), sobre la base sembrada por sql/crear-base.sh, con el estado global que llenaría el
''' arranque tras la licencia: conexión, sucursal 01, usuario ADMIN.
''' </summary>
Public Class UsuariosFormulariosTests

    ''' <summary>
    ''' La ventana principal no compila aún: esta ventana hace sus veces con los dos menús cuyas
    ''' opciones (etiqueta = clave de la aplicación) arma GruposUsuarios en su árbol de permisos.
    ''' </summary>
    Public Class VentanaConMenús
        Inherits Form
        Public ctrMenúParámetros As New DevComponents.DotNetBar.Bar
        Public ctrMenúParámetros2 As New DevComponents.DotNetBar.Bar
        Public Sub New()
            ctrMenúParámetros.Items.Add(New DevComponents.DotNetBar.ButtonItem With {.Text = "Grupos de usuarios...", .Tag = "GENGPOUSU"})
        End Sub
    End Class

    Public Sub New()
        ' My.Application.MainForm es la primera ventana abierta: se cierran los globos de aviso que otras pruebas dejaron.
        For Each Globo In Application.OpenForms.Cast(Of Form).Where(Function(F) F.GetType.Name = "BalloonWindow").ToList
            Globo.Dispose()
        Next
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
    End Sub

    Private Shared Function Valor(Sql As String) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub UnDerechoNegadoApagaSuAcción()
        ' El usuario tiene negado agregar en grupos de usuarios: ";GENGPOUSU=|C|:;".
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Parámetros = ";GENGPOUSU=" & Constantes.ParámetroAgregar & ":;"
        Dim Principal As New VentanaConMenús
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.GruposUsuarios With {.ClaveAutorizada = "GENGPOUSU"}
        Try
            Principal.Show()
            Pantalla.Show()
            Application.DoEvents()
            Assert.False(CType(Campo(Pantalla, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem).Enabled)
            Assert.True(CType(Campo(Pantalla, "ctrToolItemEdit"), DevComponents.DotNetBar.ButtonItem).Enabled)
        Finally
            Pantalla.Dispose()
            Principal.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LosDerechosDeUnGrupoSeGuardanYSeLeen()
        Dim Principal As New VentanaConMenús
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.GruposUsuarios With {
            .ClaveAutorizada = "GENGPOUSU", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar}
        Try
            Principal.Show()
            Pantalla.Show()
            Dim Árbol = CType(Campo(Pantalla, "ctrParámetros"), DevComponents.AdvTree.AdvTree)
            Esperar(Function() Árbol.Nodes.Count > 0)
            Dim Código = CType(Campo(Pantalla, "ctrCódigo"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
            ' Sin código, el botón del código pide el siguiente libre y pasa a edición.
            Código.PerformButtonCustomClick()
            Dim Nombre As Control = Pantalla.Controls.Find("ctrNombre", True).Single()
            Esperar(Function() Código.Text.Length > 0 AndAlso Nombre.Enabled)
            Dim Clave = Código.Text
            Nombre.Text = "GRUPO DE PRUEBA"
            ' Ver y editar concedidos, agregar negado (casilla de la celda 1 sin marcar).
            Árbol.Nodes(0).Checked = True
            Árbol.Nodes(0).Cells(1).Checked = False
            Árbol.Nodes(0).Cells(2).Checked = True
            Árbol.Nodes(0).Cells(3).Checked = True
            CType(Campo(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
            Esperar(Function() Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod='" & Clave & "'").ToString = "1")
            Dim Guardados = CStr(Valor("SELECT ggus_par FROM gengpousu WHERE ggus_cod='" & Clave & "'"))
            Valor("DELETE FROM gengpousu WHERE ggus_cod='" & Clave & "'")

            ' El usuario con esos derechos no puede agregar, sí editar.
            Dim Usuario As New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Parámetros = Guardados}
            Assert.Contains(Constantes.ParámetroAgregar, Usuario.GetAcciónParams("GENGPOUSU"))
            Assert.DoesNotContain(Constantes.ParámetroEditar, Usuario.GetAcciónParams("GENGPOUSU"))
        Finally
            Pantalla.Dispose()
            Principal.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Usuarios (GENUSU) como lo abre su entrada del menú: un usuario se crea con su grupo y su sucursal, se edita y se le
    ''' restablece la contraseña en su pantalla; cada paso se ve en genusu, el acceso (Formularios.Seguridad) lo acepta, y
    ''' vuelto a abrir GENUSU se elimina.
    ''' </summary>
    <Fact>
    Public Sub UnUsuarioCreadoEnSuPantallaEntraAlSistema()
        VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad = "zenritor"
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Dim Clave = "U" & (Date.Now.Ticks Mod 100000000).ToString
        Dim Avisos As New List(Of String)
        EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Generales.Usuarios)("GENUSU",
            Sub(Pantalla)
                Dim Código As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "ctrCódigo")
                Dim Nombre As Control = Campo(Pantalla, "ctrNombre")
                Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
                Dim Sucursales As DevComponents.AdvTree.AdvTree = Campo(Pantalla, "ctrSucursales")
                Dim Grupo As ComboBox = Campo(Pantalla, "ctrGrupo"), Inicial As ComboBox = Campo(Pantalla, "ctrSucursal")
                Esperar(Function() Código.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                ' Abierta desde el menú, la pantalla espera el código de un usuario nuevo: el escrito está libre y pasa a captura.
                Assert.True(CType(Campo(Pantalla, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem).Checked)
                Código.Text = Clave
                Código.PerformButtonCustomClick()
                Esperar(Function() Nombre.Enabled)
                Nombre.Text = "USUARIO DE PRUEBA"
                ' La sucursal 01 se marca como con el ratón (el árbol avisa el cambio y la lista de la inicial se rehace).
                Dim Matriz = Sucursales.Nodes.Cast(Of DevComponents.AdvTree.Node).First(Function(N) N.Tag.Código = "01")
                GetType(DevComponents.AdvTree.AdvTree).GetMethod("CambiarCheck", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Sucursales, {Matriz.Cells(0), DevComponents.AdvTree.eTreeAction.Mouse})
                Inicial.SelectedIndex = 1
                Grupo.SelectedItem = Grupo.Items.Cast(Of Object).First(Function(G) G.Código = "ADMIN")
                Application.DoEvents()
                Assert.True(Guardar.Enabled)
                Guardar.PerformClick()
                Esperar(Function() Valor("SELECT COUNT(*) FROM genusu WHERE gusu_cod='" & Clave & "'").ToString = "1")
                Dim Parámetros = CStr(Valor("SELECT gusu_par FROM genusu WHERE gusu_cod='" & Clave & "'"))
                Assert.Contains(";" & Constantes.AcciónGrupoUsuarios & "=ADMIN;", Parámetros)
                Assert.Contains(";" & Constantes.AcciónSucursalesDeAcceso & "=01;", Parámetros)
                ' Modificar (F3): el código escrito se halla y su usuario pasa a edición.
                Dim Editar As DevComponents.DotNetBar.ButtonItem = Campo(Pantalla, "ctrToolItemEdit")
                Assert.True(Editar.Enabled)
                Editar.PerformClick()
                Application.DoEvents()
                Código.Text = Clave
                Código.PerformButtonCustomClick()
                Esperar(Function() Nombre.Enabled)
                Assert.Equal("USUARIO DE PRUEBA", Nombre.Text)
                Assert.Equal("ADMIN", Grupo.SelectedItem.Código)
                Nombre.Text = "USUARIO EDITADO"
                Application.DoEvents()
                Guardar.PerformClick()
                Esperar(Function() CStr(Valor("SELECT gusu_nom FROM genusu WHERE gusu_cod='" & Clave & "'")) = "USUARIO EDITADO")
                Assert.Equal("USUARIO EDITADO", CStr(Valor("SELECT gusu_nom FROM genusu WHERE gusu_cod='" & Clave & "'")))
                ' El usuario cambió su contraseña; Restablecer la devuelve a la de omisión (el aviso se acepta).
                Valor("UPDATE genusu SET gusu_pas='" & ZenriTor.Core.Funciones.Seguridad.Cifrar("propia", "zenritor") & "' WHERE gusu_cod='" & Clave & "'")
                Código.Text = Clave
                Código.PerformButtonCustomClick()
                Esperar(Function() Nombre.Enabled)
                Dim Restablecer As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrRestablecerContraseña")
                Assert.True(Restablecer.Visible AndAlso Restablecer.Enabled)
                Restablecer.PerformClick()
            End Sub, Avisos)
        Assert.Equal(ZenriTor.Core.Funciones.Seguridad.Cifrar(VariablesGlobales.EstructuraGlobal.ContraseñaPorDefault, "zenritor"),
                     CStr(Valor("SELECT gusu_pas FROM genusu WHERE gusu_cod='" & Clave & "'")))
        ' El acceso acepta al usuario nuevo con la contraseña restablecida, no con la anterior.
        Assert.NotEqual("", Entrar(Clave, "propia"))
        Assert.Equal("", Entrar(Clave, VariablesGlobales.EstructuraGlobal.ContraseñaPorDefault))
        Assert.Equal(Clave, VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Código)
        Assert.Equal("01", VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código)
        ' Eliminar (F4, de vuelta el administrador): el código escrito se halla y, aceptado el aviso (Sí), se borra.
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Avisos.Clear()
        Try
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Generales.Usuarios)("GENUSU",
                Sub(Pantalla)
                    Dim Código As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "ctrCódigo")
                    Esperar(Function() Código.Enabled AndAlso Pantalla.Cursor = Cursors.Default)
                    Dim Eliminar As DevComponents.DotNetBar.ButtonItem = Campo(Pantalla, "ctrToolItemDelete")
                    Assert.True(Eliminar.Enabled)
                    Eliminar.PerformClick()
                    Application.DoEvents()
                    Código.Text = Clave
                    Código.PerformButtonCustomClick()
                    Esperar(Function() Valor("SELECT COUNT(*) FROM genusu WHERE gusu_cod='" & Clave & "'").ToString = "0")
                End Sub, Avisos)
            Assert.Equal("0", Valor("SELECT COUNT(*) FROM genusu WHERE gusu_cod='" & Clave & "'").ToString)
            Assert.Single(Avisos)
        Finally
            Valor("DELETE FROM genusu WHERE gusu_cod='" & Clave & "'")
        End Try
    End Sub

    Private Shared Function Botones(Contenedor As Control) As IEnumerable(Of Button)
        Return Contenedor.Controls.OfType(Of Button).Concat(Contenedor.Controls.Cast(Of Control).SelectMany(Function(C) Botones(C)))
    End Function

    ''' <summary>Llena el acceso (Formularios.Seguridad) y pulsa Aceptar; devuelve su mensaje.</summary>
    Private Shared Function Entrar(Usuario As String, Contraseña As String) As String
        Using Forma As New ZenriTor.JALRINIX.Formularios.Seguridad
            Forma.Show()
            Forma.Controls.Find("ctrUsuario", True)(0).Text = Usuario
            Forma.Controls.Find("ctrContraseña", True)(0).Text = Contraseña
            Dim Mensaje = Forma.Controls.Find("ctrMensaje", True)(0)
            DirectCast(Forma.Controls.Find("ctrAceptar", True)(0), Button).PerformClick()
            Return Mensaje.Text
        End Using
    End Function

End Class
