Imports System.Reflection
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Grupos de usuarios (Formularios/Generales/GruposUsuarios) abierto como su entrada del menú
''' (GENGPOUSU), sobre la base sembrada por sql/crear-base.sh, con el estado global que llenaría el
''' arranque tras la licencia: conexión, licencia como la deja el rechazo, sucursal 01, usuario ADMIN.
''' </summary>
Public Class UsuariosFormulariosTests

    Public Sub New()
        ' Se cierran los globos de aviso que otras pruebas dejaron.
        For Each Globo In Application.OpenForms.Cast(Of Form).Where(Function(F) F.GetType.Name = "BalloonWindow").ToList
            Globo.Dispose()
        Next
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
    End Sub

    ''' <summary>La opción del menú de aplicaciones de la ventana principal que lleva la clave.</summary>
    Private Shared Function Opción(Clave As String) As DevComponents.DotNetBar.ButtonItem
        Dim Todas As Func(Of IEnumerable(Of DevComponents.DotNetBar.BaseItem), IEnumerable(Of DevComponents.DotNetBar.BaseItem)) = Nothing
        Todas = Function(Items) Items.Concat(Items.SelectMany(Function(I) Todas(I.SubItems.Cast(Of DevComponents.DotNetBar.BaseItem))))
        Return Todas(Principal().ctrMenúParámetros.Items.Cast(Of DevComponents.DotNetBar.BaseItem)).OfType(Of DevComponents.DotNetBar.ButtonItem).Single(Function(I) CStr(I.Tag) = Clave)
    End Function

    ''' <summary>
    ''' Grupos de usuarios (GENGPOUSU) desde su opción del menú: el árbol lista el menú de aplicaciones; un grupo nuevo se
    ''' graba sin ver GENEMP ni agregar en GENGPOUSU; un usuario de ese grupo ya no ve GENEMP en el menú y, abierto
    ''' GENGPOUSU, no puede agregar.
    ''' </summary>
    <Fact>
    Public Sub LosDerechosDeUnGrupoSeFijanEnSuPantallaYSeAplican()
        Dim Ventana = Principal()
        Ventana.UpdateAccesos()
        Assert.True(Opción("GENEMP").Visible AndAlso Opción("GENGPOUSU").Visible)
        Dim Clave As String = Nothing, Avisos As New List(Of String)
        Try
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Generales.GruposUsuarios)("GENGPOUSU",
                Sub(Pantalla)
                    Dim Árbol = CType(Campo(Pantalla, "ctrParámetros"), DevComponents.AdvTree.AdvTree)
                    Esperar(Function() Árbol.Nodes.Count > 0)
                    Dim Nodo = Function(K As String) Árbol.Nodes.Cast(Of DevComponents.AdvTree.Node).Single(Function(N) CStr(N.Tag) = K)
                    Dim Código = CType(Campo(Pantalla, "ctrCódigo"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
                    Dim Nombre As Control = Pantalla.Controls.Find("ctrNombre", True).Single()
                    ' Nuevo (F2) y, sin código, el botón del código pide el siguiente libre y pasa a captura.
                    Dim Nuevo = CType(Campo(Pantalla, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem)
                    Assert.True(Nuevo.Enabled)
                    Nuevo.PerformClick()
                    Esperar(Function() Código.Enabled)
                    Código.PerformButtonCustomClick()
                    Esperar(Function() Código.Text.Length > 0 AndAlso Nombre.Enabled)
                    Clave = Código.Text
                    Nombre.Text = "GRUPO DE PRUEBA"
                    ' Un grupo nuevo no tiene derechos: se dan todos (menú del árbol, Todas) y se quitan dos.
                    CType(Campo(Pantalla, "ctrMenúContextualParámetrosTodasLista"), DevComponents.DotNetBar.ButtonItem).PerformClick()
                    Nodo("GENEMP").Checked = False
                    Nodo("GENGPOUSU").Cells(1).Checked = False
                    ' Elegido Acreedores (BANACR), su acción especial se quita con el ratón.
                    Árbol.SelectedNode = Nodo("BANACR")
                    Dim Acciones = CType(Campo(Pantalla, "ctrAccionesEspeciales"), DevComponents.AdvTree.AdvTree)
                    GetType(DevComponents.AdvTree.AdvTree).GetMethod("CambiarCheck", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Acciones, {Acciones.Nodes(0).Cells(0), DevComponents.AdvTree.eTreeAction.Mouse})
                    CType(Campo(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                    Esperar(Function() Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod=@p0", Clave).ToString = "1")
                    Assert.Contains(";BANACR=:BANACRAVI|;", CStr(Valor("SELECT ggus_par FROM gengpousu WHERE ggus_cod=@p0", Clave)))
                    ' Modificar (F3): marcado un derecho con la barra espaciadora, cerrar pregunta por los cambios sin grabar.
                    Esperar(Function() Código.Enabled)
                    CType(Campo(Pantalla, "ctrToolItemEdit"), DevComponents.DotNetBar.ButtonItem).PerformClick()
                    Application.DoEvents()
                    Código.Text = Clave
                    Código.PerformButtonCustomClick()
                    Esperar(Function() Nombre.Enabled)
                    Avisos.Clear()
                    Tecla(Pantalla, Árbol, Keys.Space)
                    Pantalla.Close()
                    Assert.NotEmpty(Avisos)
                End Sub, Avisos, Opción("GENGPOUSU"))
            Assert.Equal("1", Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod=@p0", Clave).ToString)

            Dim Usuario As New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {
                .Código = "ADMIN", .Parámetros = ";" & Constantes.AcciónGrupoUsuarios & "=" & Clave & ";"}
            Usuario.UpdateFromGrupo()
            VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = Usuario
            Ventana.UpdateAccesos()
            Assert.False(Opción("GENEMP").Visible)
            Assert.True(Opción("GENGPOUSU").Visible)
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Generales.GruposUsuarios)("GENGPOUSU",
                Sub(Pantalla)
                    Application.DoEvents()
                    Assert.False(CType(Campo(Pantalla, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem).Enabled)
                    Assert.True(CType(Campo(Pantalla, "ctrToolItemEdit"), DevComponents.DotNetBar.ButtonItem).Enabled)
                End Sub, Opción:=Opción("GENGPOUSU"))
        Finally
            VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
            Ventana.UpdateAccesos()
            Valor("DELETE FROM gengpousu WHERE ggus_cod=@p0", Clave)
        End Try
    End Sub

    ''' <summary>
    ''' Grupos de usuarios (GENGPOUSU) desde su opción del menú, para un usuario que puede agregar grupos pero no
    ''' modificarlos: el grupo nuevo se graba.
    ''' </summary>
    <Fact>
    Public Sub UnGrupoNuevoSeGrabaConElSoloDerechoDeAgregar()
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {
            .Código = "ADMIN", .Parámetros = ";GENGPOUSU=" & Constantes.ParámetroEditar & ";"}
        Principal().UpdateAccesos()
        Dim Clave As String = Nothing
        Try
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Generales.GruposUsuarios)("GENGPOUSU",
                Sub(Pantalla)
                    Dim Código = CType(Campo(Pantalla, "ctrCódigo"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
                    Dim Nombre As Control = Pantalla.Controls.Find("ctrNombre", True).Single()
                    Dim Guardar = CType(Campo(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX)
                    CType(Campo(Pantalla, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem).PerformClick()
                    Esperar(Function() Código.Enabled)
                    Código.PerformButtonCustomClick()
                    Esperar(Function() Código.Text.Length > 0 AndAlso Nombre.Enabled)
                    Clave = Código.Text
                    Nombre.Text = "GRUPO DE PRUEBA"
                    Assert.True(Guardar.Enabled)
                    Guardar.PerformClick()
                    Esperar(Function() Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod=@p0", Clave).ToString = "1")
                End Sub, Opción:=Opción("GENGPOUSU"))
            Assert.Equal("1", Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod=@p0", Clave).ToString)
        Finally
            VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
            Principal().UpdateAccesos()
            Valor("DELETE FROM gengpousu WHERE ggus_cod=@p0", Clave)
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
                Esperar(Function() Valor("SELECT COUNT(*) FROM genusu WHERE gusu_cod=@p0", Clave).ToString = "1")
                Dim Parámetros = CStr(Valor("SELECT gusu_par FROM genusu WHERE gusu_cod=@p0", Clave))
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
                Esperar(Function() CStr(Valor("SELECT gusu_nom FROM genusu WHERE gusu_cod=@p0", Clave)) = "USUARIO EDITADO")
                Assert.Equal("USUARIO EDITADO", CStr(Valor("SELECT gusu_nom FROM genusu WHERE gusu_cod=@p0", Clave)))
                ' El usuario cambió su contraseña; Restablecer la devuelve a la de omisión (el aviso se acepta).
                Valor("UPDATE genusu SET gusu_pas=@p0 WHERE gusu_cod=@p1", ZenriTor.Core.Funciones.Seguridad.Cifrar("propia", "zenritor"), Clave)
                Código.Text = Clave
                Código.PerformButtonCustomClick()
                Esperar(Function() Nombre.Enabled)
                Dim Restablecer As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrRestablecerContraseña")
                Assert.True(Restablecer.Visible AndAlso Restablecer.Enabled)
                Restablecer.PerformClick()
            End Sub, Avisos)
        Assert.Equal(ZenriTor.Core.Funciones.Seguridad.Cifrar(VariablesGlobales.EstructuraGlobal.ContraseñaPorDefault, "zenritor"),
                     CStr(Valor("SELECT gusu_pas FROM genusu WHERE gusu_cod=@p0", Clave)))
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
                    Esperar(Function() Valor("SELECT COUNT(*) FROM genusu WHERE gusu_cod=@p0", Clave).ToString = "0")
                End Sub, Avisos)
            Assert.Equal("0", Valor("SELECT COUNT(*) FROM genusu WHERE gusu_cod=@p0", Clave).ToString)
            Assert.Single(Avisos)
        Finally
            Valor("DELETE FROM genusu WHERE gusu_cod=@p0", Clave)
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
