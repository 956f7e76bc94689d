Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Sección General: las pantallas abiertas como las abre su entrada del menú
''' (Aplicaciones.EjecutaAplicación con su clave), detrás de la licencia, sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1): conexión, empresa, sucursal 01 y usuario ADMIN.
''' </summary>
Public Class GeneralesSeccionTests

    Public Sub New()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        With VariablesGlobales.EstructuraGlobal
            .Licencia = New Licencia.DatosLicencia With {.EsDemostrativo = True}
            .MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
            .CadenaDeSeguridad = "zenritor"
            .SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
            .UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
            .EmpresaDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro
            .EmpresaDeTrabajo.FillRecord()
        End With
    End Sub

    ''' <summary>
    ''' Abre la entrada del menú (modal): cuando aparece la pantalla de tipo T, un temporizador del mismo
    ''' hilo se detiene y hace lo que haría el usuario; si la pantalla sigue abierta después, se cierra
    ''' (los avisos que queden se cierran también) salvo que ya tenga su resultado. Devuelve lo que devolvió la pantalla (DialogResult).
    ''' </summary>
    Private Shared Function Abrir(Of T As Form)(Clave As String, Usuario As Action(Of T), Optional Acción As ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum = 0) As DialogResult
        Dim Resultado As DialogResult = DialogResult.None
        Dim Falla As Exception = Nothing
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Sub()
                                       Dim Pantalla = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(F) F.Visible)
                                       If Pantalla Is Nothing Then Return
                                       Reloj.Stop()
                                       AddHandler Pantalla.FormClosed, Sub() Resultado = Pantalla.DialogResult
                                       Try
                                           Usuario(Pantalla)
                                       Catch ex As Exception
                                           Falla = ex
                                       End Try
                                       If Not Pantalla.IsDisposed AndAlso Pantalla.Visible AndAlso Pantalla.DialogResult = DialogResult.None Then
                                           For Each Aviso In Application.OpenForms.Cast(Of Form).Where(Function(F) F.Modal AndAlso F IsNot Pantalla).ToList()
                                               Aviso.Close()
                                           Next
                                           Pantalla.DialogResult = DialogResult.Abort
                                       End If
                                   End Sub
            Reloj.Start()
            Aplicaciones.EjecutaAplicación(Clave, CatálogoDatabaseAction:=Acción)
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
        Return Resultado
    End Function

    ''' <summary>
    ''' Impuestos (GENIMP): la pantalla muestra las diez tasas de genimp, pasa a edición (la entrada del
    ''' menú la abre en Update) y la tasa cambiada se graba; la pantalla se cierra con Sí.
    ''' </summary>
    <Fact>
    Public Sub UnaTasaDeImpuestoSeMuestraEditaYGraba()
        Dim Antes = CDec(Valor("SELECT gimp_fac FROM genimp WHERE gimp_cod=3"))
        Try
            Dim Mostrada As Double = -1
            Dim Resultado = Abrir(Of ZenriTor.JALRINIX.Formularios.Generales.Impuestos)("GENIMP",
                Sub(Pantalla)
                    Dim Tasa2 As DevComponents.Editors.DoubleInput = Campo(Pantalla, "ctrImpuesto2")
                    Dim Tasa4 As DevComponents.Editors.DoubleInput = Campo(Pantalla, "ctrImpuesto4")
                    Esperar(Function() Tasa4.Enabled)
                    Mostrada = Tasa2.Value
                    Tasa4.Value = 3
                    Application.DoEvents()
                    Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
                    Assert.True(Guardar.Enabled)
                    Guardar.PerformClick()
                    Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
                End Sub)
            Assert.Equal(16, Mostrada, 6)
            Assert.Equal(DialogResult.Yes, Resultado)
            Assert.Equal(3D, CDec(Valor("SELECT gimp_fac FROM genimp WHERE gimp_cod=3")))
        Finally
            Valor("UPDATE genimp SET gimp_fac=@p0 WHERE gimp_cod=3", Antes)
        End Try
    End Sub

    ''' <summary>Empresa (GENEMP): el nombre comercial cambiado en la pantalla se graba en genemp.</summary>
    <Fact>
    Public Sub LosDatosDeLaEmpresaSeGraban()
        Dim Antes = CStr(Valor("SELECT gemp_nom_com FROM genemp"))
        Dim Nuevo = "COMERCIAL " & (Date.Now.Ticks Mod 100000).ToString
        Try
            Dim Resultado = Abrir(Of ZenriTor.JALRINIX.Formularios.Generales.Empresa)("GENEMP",
                Sub(Pantalla)
                    Dim Nombre As Control = Campo(Pantalla, "ctrNombreFiscal")
                    Dim Comercial As Control = Campo(Pantalla, "ctrNombreComercial")
                    Esperar(Function() Nombre.Text.Length > 0 AndAlso Comercial.Enabled)
                    Comercial.Text = Nuevo
                    Application.DoEvents()
                    Dim Guardar As DevComponents.DotNetBar.ButtonX = Campo(Pantalla, "ctrGuardar")
                    Assert.True(Guardar.Enabled)
                    Guardar.PerformClick()
                    Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
                End Sub)
            Assert.Equal(DialogResult.Yes, Resultado)
            Assert.Equal(Nuevo, CStr(Valor("SELECT gemp_nom_com FROM genemp")))
            ' La ventana principal (que sigue) muestra la empresa y la sucursal de trabajo.
            Dim Formas = GetType(Aplicaciones).Assembly.GetType("ZenriTor.JALRINIX.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
            Dim Título As DevComponents.DotNetBar.BaseItem = Campo(Formas.GetType().GetProperty("Principal").GetValue(Formas), "ctrInformationItemTítulo")
            Assert.Equal(Nuevo, Título.Text)
        Finally
            Valor("UPDATE genemp SET gemp_nom_com=@p0", Antes)
        End Try
    End Sub

    ''' <summary>
    ''' Tipos de cambio: la pantalla abierta en Actualizar, como la abre su botón de la ventana de tickets (la carga de
    ''' ésta se cierra por texto oculto, Cadenas.ota/hng/pkw: ver PuntoDeVentaFormulariosTests), graba en gentc el tipo
    ''' de cambio escrito en la celda.
    ''' </summary>
    <Fact>
    Public Sub UnTipoDeCambioSeGraba()
        Dim Antes = CDec(Valor("SELECT gtc_tc FROM gentc WHERE gtc_cod=2"))
        Try
            Using Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.TiposDeCambio With {
                .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Actualizar}
                Dim Resultado As DialogResult = DialogResult.None
                AddHandler Pantalla.FormClosed, Sub() Resultado = Pantalla.DialogResult
                Pantalla.Show()
                Dim Listado As DevComponents.AdvTree.AdvTree = Campo(Pantalla, "ctrListado")
                Esperar(Function() Listado.Nodes.Count = 2)
                Dim Dólar = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Single(Function(N) N.Text = "2")
                Assert.Equal("DOLARES", Dólar.Cells(1).Text)
                Dólar.Cells(2).Text = "19.75"
                CType(Campo(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
                Assert.Equal(DialogResult.Yes, Pantalla.DialogResult)
            End Using
            Assert.Equal(19.75D, CDec(Valor("SELECT gtc_tc FROM gentc WHERE gtc_cod=2")))
            Assert.Equal("DOLARES", CStr(Valor("SELECT gtc_nom FROM gentc WHERE gtc_cod=2")))
        Finally
            Valor("UPDATE gentc SET gtc_tc=@p0 WHERE gtc_cod=2", Antes)
        End Try
    End Sub

    ''' <summary>
    ''' Derechos (bits N/C/R/U/D de los parámetros, ";CLAVE=|U|:;"): un grupo niega Editar (U) en GENIMP; el
    ''' usuario de ese grupo entra por el acceso (que le pasa los derechos del grupo) y la pantalla de
    ''' impuestos le muestra las tasas pero no le deja editarlas ni grabar.
    ''' </summary>
    <Fact>
    Public Sub UnUsuarioDeUnGrupoSinDerechoDeEditarNoEditaLasTasas()
        Dim Clave = "R" & (Date.Now.Ticks Mod 100000000).ToString
        Valor("INSERT INTO gengpousu (ggus_cod,ggus_nom,ggus_par) VALUES (@p0,'GRUPO DE PRUEBA',@p1)", Clave, ";GENIMP=" & Constantes.ParámetroEditar & ":;")
        Valor("INSERT INTO genusu (gusu_cod,gusu_nom,gusu_pas,gusu_par) VALUES (@p0,'USUARIO DE PRUEBA',@p1,@p2)",
              Clave, ZenriTor.Core.Funciones.Seguridad.Cifrar("uno", "zenritor"), ";SUCURSALESACCESO=01;SUCURSALINICIO=01;GRUPOSUSUARIO=" & Clave & ";")
        Try
            Assert.Equal("", Entrar(Clave, "uno"))
            Dim Editable As Boolean = True, GuardarActivo As Boolean = True, Mostrada As Double = -1
            Abrir(Of ZenriTor.JALRINIX.Formularios.Generales.Impuestos)("GENIMP",
                Sub(Pantalla)
                    Dim Tasa2 As DevComponents.Editors.DoubleInput = Campo(Pantalla, "ctrImpuesto2")
                    Esperar(Function() Tasa2.Value > 0)
                    Mostrada = Tasa2.Value
                    Editable = Tasa2.Enabled
                    GuardarActivo = CType(Campo(Pantalla, "ctrGuardar"), Control).Enabled
                End Sub)
            Assert.Equal(16, Mostrada, 6)
            Assert.False(Editable)
            Assert.False(GuardarActivo)
        Finally
            Valor("DELETE FROM genusu WHERE gusu_cod=@p0", Clave)
            Valor("DELETE FROM gengpousu WHERE ggus_cod=@p0", Clave)
        End Try
    End Sub

    ''' <summary>
    ''' Derechos: con Ver (R) negado, la entrada del menú de la ventana principal se oculta; la que no tiene
    ''' ningún bit negado (N) se muestra.
    ''' </summary>
    <Fact>
    Public Sub SinElDerechoDeVerLaEntradaDelMenúSeOculta()
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Parámetros = ";GENIMP=" & Constantes.ParámetroVer & ":;"
        Using Ventana As New ZenriTor.JALRINIX.Formularios.Principal
            Dim Menú As DevComponents.DotNetBar.Bar = Campo(Ventana, "btnAdministración")
            Dim Impuestos As New DevComponents.DotNetBar.ButtonItem With {.Tag = "GENIMP"}, Empresa As New DevComponents.DotNetBar.ButtonItem With {.Tag = "GENEMP"}
            Menú.Items.Add(Impuestos)
            Menú.Items.Add(Empresa)
            GetType(ZenriTor.JALRINIX.Formularios.Principal).GetMethod("ActualizaAccesosOper", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ventana, Nothing)
            Assert.False(Impuestos.Visible)
            Assert.True(Empresa.Visible)
        End Using
    End Sub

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

    ''' <summary>
    ''' Cambiar contraseña (NPCHANGEPASSWORD): con la contraseña actual equivocada la pantalla lo dice y
    ''' no cambia nada; con la correcta y la nueva confirmada se cierra con Sí, y el acceso rechaza la
    ''' contraseña anterior y acepta la nueva.
    ''' </summary>
    <Fact>
    Public Sub ElUsuarioCambiaSuContraseñaYElAccesoTomaLaNueva()
        Dim Clave = "P" & (Date.Now.Ticks Mod 100000000).ToString
        Valor("INSERT INTO genusu (gusu_cod,gusu_nom,gusu_pas,gusu_par) VALUES (@p0,'USUARIO DE PRUEBA',@p1,';SUCURSALESACCESO=01;SUCURSALINICIO=01;')",
              Clave, ZenriTor.Core.Funciones.Seguridad.Cifrar("uno", "zenritor"))
        Try
            Assert.Equal("", Entrar(Clave, "uno"))
            Dim Aviso As String = Nothing
            Dim Resultado = Abrir(Of ZenriTor.JALRINIX.Formularios.Especiales.CambiarContraseña)("NPCHANGEPASSWORD",
                Sub(Pantalla)
                    Dim Aceptar = DirectCast(Pantalla.Controls.Find("ctrAceptar", True)(0), Button)
                    Pantalla.Controls.Find("ctrContraseñaActual", True)(0).Text = "otra"
                    Pantalla.Controls.Find("ctrContraseñaNueva", True)(0).Text = "dos"
                    Pantalla.Controls.Find("ctrConfirmación", True)(0).Text = "dos"
                    Aceptar.PerformClick()
                    Aviso = Pantalla.Controls.Find("ctrMensaje", True)(0).Text
                    Pantalla.Controls.Find("ctrContraseñaActual", True)(0).Text = "uno"
                    Aceptar.PerformClick()
                End Sub)
            Assert.NotEqual("", Aviso)
            Assert.Equal(DialogResult.Yes, Resultado)
            Assert.NotEqual("", Entrar(Clave, "uno"))
            Assert.Equal("", Entrar(Clave, "dos"))
            Assert.Equal(Clave, VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Código)
        Finally
            Valor("DELETE FROM genusu WHERE gusu_cod=@p0", Clave)
        End Try
    End Sub

    ''' <summary>
    ''' Estilo (NPESTILO): el estilo elegido en el menú de estilos de la ventana principal (Tag = prefijo y
    ''' nombre del archivo) queda en el registro (en Mono, su almacén de archivos), bajo la llave de donde la
    ''' ventana principal lo lee al iniciar.
    ''' </summary>
    <Fact>
    Public Sub ElEstiloElegidoQuedaEnElRegistro()
        VariablesGlobales.EstructuraGlobal.DirectorioRegEdit = "PRUEBAS" & (Date.Now.Ticks Mod 100000).ToString
        Dim Llave = "Software\ZenriTor\JALRINIX\" & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit
        Try
            Using Ventana As New ZenriTor.JALRINIX.Formularios.Principal
                Ventana.ctrControles_ItemClick(New DevComponents.DotNetBar.ButtonItem With {.Tag = "Estilo" & "Oscuro"}, EventArgs.Empty)
            End Using
            Using Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Llave)
                Assert.NotNull(Registro)
                Assert.Equal("Oscuro", CStr(Registro.GetValue("UIStyle")))
            End Using
        Finally
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Llave, False)
        End Try
    End Sub

    ''' <summary>
    ''' Grupos de usuarios (GENGPOUSU): un grupo con derechos se halla por su código en Editar, se le cambia
    ''' el nombre y se graba (sus derechos quedan); en Eliminar se halla y, aceptado el aviso (Sí), se borra.
    ''' </summary>
    <Fact>
    Public Sub UnGrupoSeHallaEditaYElimina()
        For Each Globo In Application.OpenForms.Cast(Of Form).Where(Function(F) F.GetType.Name = "BalloonWindow").ToList
            Globo.Dispose()
        Next
        Dim Clave = "G" & (Date.Now.Ticks Mod 10000000).ToString
        Dim Derechos = ";GENGPOUSU=" & Constantes.ParámetroAgregar & ":;"
        Valor("INSERT INTO gengpousu (ggus_cod,ggus_nom,ggus_par) VALUES (@p0,'GRUPO DE PRUEBA',@p1)", Clave, Derechos)
        ' El árbol de derechos lista el menú de la ventana principal.
        Principal()
        Try
            For Each Acción In {ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar, ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar}
                Using Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.GruposUsuarios With {.ClaveAutorizada = "GENGPOUSU", .DatabaseAcción = Acción}
                    Dim Avisos As Integer = 0
                    Using Reloj As New Timer With {.Interval = 200}
                        AddHandler Reloj.Tick, Sub()
                                                   For Each Ventana As Form In Application.OpenForms.Cast(Of Form).Where(Function(F) F.Modal AndAlso F.Visible).ToList()
                                                       Dim Botón = Botones(Ventana).FirstOrDefault(Function(B) B.DialogResult = DialogResult.Yes)
                                                       If Botón IsNot Nothing Then Avisos += 1 : Botón.PerformClick()
                                                   Next
                                               End Sub
                        Pantalla.Show()
                        Dim Código As ZenriTor.Core.Forms.Controles.SearchTextBoxX = Campo(Pantalla, "ctrCódigo")
                        Dim Nombre As Control = Campo(Pantalla, "ctrNombre")
                        Esperar(Function() Código.Enabled)
                        Reloj.Start()
                        Código.Text = Clave
                        Código.PerformButtonCustomClick()
                        If Acción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar Then
                            Esperar(Function() Nombre.Enabled)
                            Assert.Equal("GRUPO DE PRUEBA", Nombre.Text)
                            Nombre.Text = "GRUPO EDITADO"
                            Application.DoEvents()
                            CType(Campo(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                            Esperar(Function() CStr(Valor("SELECT ggus_nom FROM gengpousu WHERE ggus_cod=@p0", Clave)) = "GRUPO EDITADO")
                            Assert.Equal("GRUPO EDITADO", CStr(Valor("SELECT ggus_nom FROM gengpousu WHERE ggus_cod=@p0", Clave)))
                            Assert.Contains(Derechos, CStr(Valor("SELECT ggus_par FROM gengpousu WHERE ggus_cod=@p0", Clave)))
                        Else
                            Esperar(Function() CLng(Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod=@p0", Clave)) = 0)
                            Assert.Equal(1, Avisos)
                            Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod=@p0", Clave)))
                        End If
                        Reloj.Stop()
                    End Using
                End Using
            Next
        Finally
            Valor("DELETE FROM gengpousu WHERE ggus_cod=@p0", Clave)
        End Try
    End Sub

    Private Shared Function Botones(Contenedor As Control) As IEnumerable(Of Button)
        Return Contenedor.Controls.OfType(Of Button).Concat(Contenedor.Controls.Cast(Of Control).SelectMany(Function(C) Botones(C)))
    End Function

End Class
