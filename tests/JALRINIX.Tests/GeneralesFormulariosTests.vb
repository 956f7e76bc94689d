Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Pantallas de la sección General (Formularios/Generales) abiertas como las abre su entrada del
''' menú, sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global
''' que llenaría el arranque tras la licencia: conexión, sucursal 01, usuario ADMIN.
''' </summary>
Public Class GeneralesFormulariosTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ' La empresa de trabajo, leída de la base como la deja el arranque.
        VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro
        VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.FillRecord()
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
    Public Sub LaEmpresaSinNombreFiscalNoSePuedeGuardar()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.Empresa With {
            .ClaveAutorizada = "GENEMP", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update}
        Try
            Pantalla.Show()
            Dim Nombre As Control = Pantalla.Controls.Find("ctrNombreFiscal", True).Single()
            Dim Guardar As Control = Pantalla.Controls.Find("ctrGuardar", True).Single()
            ' Leída la empresa, la pantalla pasa a edición con el nombre fiscal de la base.
            Esperar(Function() Nombre.Text.Length > 0)
            Assert.Equal(CStr(Valor("SELECT gemp_nom_fis FROM genemp")), Nombre.Text)
            Nombre.Text = "EMPRESA DE PRUEBA SA"
            Application.DoEvents()
            Dim ConNombre = Guardar.Enabled
            Nombre.Text = ""
            Application.DoEvents()
            Assert.False(Guardar.Enabled)
            Assert.True(ConNombre)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ' Los controles de las pantallas son Friend: se leen por su campo (WithEvents: "_" & nombre).
    Private Shared Function Botones(Contenedor As Control) As IEnumerable(Of Button)
        Return Contenedor.Controls.OfType(Of Button).Concat(Contenedor.Controls.Cast(Of Control).SelectMany(Function(C) Botones(C)))
    End Function

    Private Shared Function Campo(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Do
            Dim F = Tipo.GetField("_" & Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            If F IsNot Nothing Then Return F.GetValue(Pantalla)
            Tipo = Tipo.BaseType
        Loop Until Tipo Is Nothing
        Return Nothing
    End Function

    ''' <summary>
    ''' Sucursales (GENSUC): con Agregar, el botón del código trae el siguiente código libre, se escriben
    ''' nombre y domicilio y se graba; con Modificar se escribe ese código, se busca, se cambia el nombre
    ''' y se graba; con Eliminar se busca de nuevo y, confirmado el aviso, se borra. Cada paso se ve en gensuc.
    ''' </summary>
    <Fact>
    Public Sub UnaSucursalSeCreaEditaYEliminaDesdeSuPantalla()
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajoInicial = "01"
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.Sucursales With {.ClaveAutorizada = "GENSUC"}
        Try
            Pantalla.Show()
            Application.DoEvents()
            Dim Código = Campo(Pantalla, "ctrCódigo"), Nombre = Campo(Pantalla, "ctrNombre"), Calle = Campo(Pantalla, "ctrCalle")
            Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
            ' Agregar: sin código escrito, el botón de búsqueda pide el siguiente código libre.
            Assert.Equal(ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Añadir, Pantalla.DatabaseAcción)
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Dim Nuevo As String = Código.Text
            Assert.True(Nuevo.Length > 0)
            Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM gensuc WHERE gsuc_cod=@p0", Nuevo)))
            Nombre.Text = "SUCURSAL DE PRUEBA " & Nuevo
            Calle.Text = "AV. JUÁREZ"
            Campo(Pantalla, "ctrColonia").Text = "CENTRO"
            Application.DoEvents()
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            Esperar(Function() CLng(Valor("SELECT COUNT(*) FROM gensuc WHERE gsuc_cod=@p0", Nuevo)) = 1 AndAlso Not Nombre.Enabled)
            Assert.Equal("SUCURSAL DE PRUEBA " & Nuevo, CStr(Valor("SELECT gsuc_nom FROM gensuc WHERE gsuc_cod=@p0", Nuevo)))
            Assert.Equal("AV. JUÁREZ", CStr(Valor("SELECT gsuc_cal FROM gensuc WHERE gsuc_cod=@p0", Nuevo)))
            Assert.Equal("CENTRO", CStr(Valor("SELECT gsuc_col FROM gensuc WHERE gsuc_cod=@p0", Nuevo)))
            ' Modificar: el código escrito se busca y la sucursal hallada pasa a edición.
            Campo(Pantalla, "ctrToolItemEdit").Checked = True
            Application.DoEvents()
            Código.Text = Nuevo
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Assert.Equal("SUCURSAL DE PRUEBA " & Nuevo, Nombre.Text)
            Nombre.Text = "SUCURSAL EDITADA " & Nuevo
            Application.DoEvents()
            Guardar.PerformClick()
            Esperar(Function() CStr(Valor("SELECT gsuc_nom FROM gensuc WHERE gsuc_cod=@p0", Nuevo)) = "SUCURSAL EDITADA " & Nuevo)
            Assert.Equal("SUCURSAL EDITADA " & Nuevo, CStr(Valor("SELECT gsuc_nom FROM gensuc WHERE gsuc_cod=@p0", Nuevo)))
            Assert.Equal("AV. JUÁREZ", CStr(Valor("SELECT gsuc_cal FROM gensuc WHERE gsuc_cod=@p0", Nuevo)))
            ' Eliminar: el código escrito se busca y, confirmado el aviso (Sí), la sucursal se borra.
            Campo(Pantalla, "ctrToolItemDelete").Checked = True
            Application.DoEvents()
            Dim Avisos As Integer = 0
            Using Reloj As New Timer With {.Interval = 200}
                AddHandler Reloj.Tick, Sub()
                                           For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                               If Ventana.Modal Then
                                                   Dim Sí = Botones(Ventana).FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                                   If Sí IsNot Nothing Then Avisos += 1 : Sí.PerformClick()
                                               End If
                                           Next
                                       End Sub
                Reloj.Start()
                Código.Text = Nuevo
                Código.PerformButtonCustomClick()
                Esperar(Function() CLng(Valor("SELECT COUNT(*) FROM gensuc WHERE gsuc_cod=@p0", Nuevo)) = 0)
                Reloj.Stop()
            End Using
            Assert.Equal(1, Avisos)
            Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM gensuc WHERE gsuc_cod=@p0", Nuevo)))
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ''' <summary>Sucursales: la sucursal de trabajo no se puede eliminar: la pantalla lo avisa y el renglón queda.</summary>
    <Fact>
    Public Sub LaSucursalDeTrabajoNoSeElimina()
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajoInicial = "01"
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.Sucursales With {.ClaveAutorizada = "GENSUC"}
        Dim Avisos As New List(Of String)
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana.Modal Then
                                               Avisos.Add(String.Join(",", Botones(Ventana).Where(Function(B) B.Visible).Select(Function(B) B.DialogResult.ToString)))
                                               Ventana.Close()
                                           End If
                                       Next
                                   End Sub
            Try
                Pantalla.Show()
                Application.DoEvents()
                Dim Código = Campo(Pantalla, "ctrCódigo")
                Campo(Pantalla, "ctrToolItemDelete").Checked = True
                Application.DoEvents()
                Reloj.Start()
                Código.Text = "01"
                Código.PerformButtonCustomClick()
                Esperar(Function() Avisos.Count > 0)
                Reloj.Stop()
                ' Un solo aviso, sin la pregunta Sí/No de la eliminación.
                Assert.Single(Avisos)
                Assert.DoesNotContain("Yes", Avisos(0))
                Assert.Equal(1L, CLng(Valor("SELECT COUNT(*) FROM gensuc WHERE gsuc_cod='01'")))
            Finally
                Reloj.Stop()
                Pantalla.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Sucursales (GENSUC): al editar una sucursal de la colonia CENTRO se escribe un código postal de varias colonias
    ''' (23040) y la lista de colonias se cierra sin elegir: la colonia anterior no se queda con el código postal nuevo,
    ''' que vuelve a 0.
    ''' </summary>
    <Fact>
    Public Sub SinElegirColoniaDelNuevoCódigoPostalNoQuedaLaAnterior()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajoInicial = "01"
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia
        ' ZenriTor.Core busca los códigos postales en el sustituto de stubs/servers.sh (127.0.0.1:8084, como app.config de 007),
        ' que pide un usuario del servicio.
        VariablesGlobales.EstructuraGlobal.CódigoPostal.Usuario = "jalrinix"
        CType(GetType(ZenriTor.Core.Funciones.CódigosPostales).Assembly.GetType("ZenriTor.Core.My.MySettings").GetProperty("Default").GetValue(Nothing), System.Configuration.ApplicationSettingsBase)("CodigosPostalesService") = "http://127.0.0.1:8084/"
        Valor("INSERT INTO gensuc (gsuc_cod, gsuc_nom, gsuc_col, gsuc_cp, gsuc_ciu) VALUES ('T7COL', 'SUCURSAL DE PRUEBA', 'CENTRO', '23000', 'LA PAZ')")
        Dim Avisos As New List(Of String), Colonia As String = Nothing, Postal As Integer = -1
        Try
            EnLaPantalla(Of ZenriTor.JALRINIX.Formularios.Generales.Sucursales)("GENSUC",
                Sub(Pantalla)
                    Dim Código = Campo(Pantalla, "ctrCódigo"), Nombre = Campo(Pantalla, "ctrNombre"), CódigoPostal = Campo(Pantalla, "ctrCódigoPostal")
                    Campo(Pantalla, "ctrToolItemEdit").Checked = True
                    Application.DoEvents()
                    Código.Text = "T7COL"
                    Código.PerformButtonCustomClick()
                    Esperar(Function() Nombre.Enabled)
                    Assert.Equal("CENTRO", Campo(Pantalla, "ctrColonia").Text)
                    CódigoPostal.Value = 23040
                    CódigoPostal.IniciaValidación()
                    Esperar(Function() Avisos.Count > 0 AndAlso Nombre.Enabled)
                    Colonia = Campo(Pantalla, "ctrColonia").Text
                    Postal = CódigoPostal.Value
                End Sub, Avisos)
        Finally
            Valor("DELETE FROM gensuc WHERE gsuc_cod='T7COL'")
        End Try
        Assert.Equal("", Colonia)
        Assert.Equal(0, Postal)
    End Sub

    ''' <summary>Parámetros generales (GENCFGPAR): lo escrito en la pestaña de avisos se graba en el renglón de configuracion.</summary>
    <Fact>
    Public Sub LosParámetrosGeneralesSeGuardan()
        ' La clave con que se cifran las contraseñas de la configuración (la del arranque).
        VariablesGlobales.EstructuraGlobal.CadenaDeSeguridad = "zenritor"
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.Configuración.Parámetros With {.ClaveAutorizada = "GENCFGPAR"}
        Dim Anterior = CStr(Valor("SELECT IFNULL(cfg_avi_hos,'') FROM configuracion"))
        Try
            Pantalla.Show()
            Application.DoEvents()
            Dim Host = Campo(Pantalla, "ctrAvisosHost"), Puerto = Campo(Pantalla, "ctrAvisosPuerto")
            Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
            Assert.Equal(Anterior, Host.Text)
            Assert.False(Guardar.Enabled)
            Dim Nuevo = "smtp" & Date.Now.Ticks Mod 100000 & ".prueba.mx"
            Host.Text = Nuevo
            Puerto.Value = 2525
            Application.DoEvents()
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            Assert.Equal(Nuevo, CStr(Valor("SELECT cfg_avi_hos FROM configuracion")))
            Assert.Equal(2525, CInt(Valor("SELECT cfg_avi_pto FROM configuracion")))
            Assert.False(Guardar.Enabled)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Activar serial (TOOLSERIAL): con serie de 10 y RFC se pide la licencia al servidor de licencias (el
    ''' sustituto de stubs/LicenciasServer en 127.0.0.1:8083, que siempre rechaza): la pantalla avisa que la
    ''' licencia no es válida y no se escribe archivo de licencia.
    ''' </summary>
    <Fact>
    Public Sub LaActivaciónLaRechazaElServidorDeLicencias()
        Dim Carpeta = IO.Path.Combine(IO.Path.GetTempPath(), "jalrinix" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Carpeta)
        VariablesGlobales.EstructuraGlobal.NombreAplicación = IO.Path.Combine(Carpeta, "ZenriTor.JALRINIX")
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Herramientas.ActivarSerial With {.ClaveAutorizada = "TOOLSERIAL"}
        Dim Avisos As New List(Of String)
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Ventana.Modal AndAlso Ventana IsNot Pantalla Then Avisos.Add(Ventana.GetType.Name) : Ventana.Close()
                                       Next
                                   End Sub
            Try
                Pantalla.Show()
                Application.DoEvents()
                Dim Aceptar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrAceptar")
                Campo(Pantalla, "ctrSerie").Text = "ABCDE12345"
                Campo(Pantalla, "ctrRFC").Text = "EKU9003173C9"
                Application.DoEvents()
                Assert.True(Aceptar.Enabled)
                Reloj.Start()
                Aceptar.PerformClick()
                Esperar(Function() Avisos.Count > 0)
                Reloj.Stop()
                Assert.Single(Avisos)
                Assert.True(Pantalla.Visible)
                Assert.Empty(IO.Directory.GetFiles(Carpeta))
            Finally
                Reloj.Stop()
                Pantalla.Dispose()
            End Try
        End Using
    End Sub

End Class
