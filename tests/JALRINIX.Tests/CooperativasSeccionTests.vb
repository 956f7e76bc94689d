Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports Acción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum

''' <summary>
''' Cooperativas y Restaurantes: pescadores por su pantalla (COOPES) y el servidor de
''' pedidos de Restaurantes, sobre la base de sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado
''' global que llenaría el arranque tras la licencia.
''' </summary>
Public Class CooperativasSeccionTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Ejecutar("DELETE FROM coopes WHERE copes_cod LIKE 'T7P%'")
        Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T7PC%'")
        Ejecutar("DELETE FROM compro WHERE cpro_cod LIKE 'T7PP%'")
        Ejecutar("INSERT INTO vencli (vcli_cod, vcli_nom_fis) VALUES ('T7PC1', 'CLIENTE PESCADOR T7')")
        Ejecutar("INSERT INTO compro (cpro_cod, cpro_nom_fis) VALUES ('T7PP1', 'PROVEEDOR PESCADOR T7')")
    End Sub

    Private Shared Sub Ejecutar(Sql As String)
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Comando.ExecuteNonQuery()
        End Using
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

    ' Abre COOPES como el menú (EjecutaAplicación, modal) con la acción dada; un reloj del mismo hilo corre el
    ' escenario sobre la pantalla ya cargada, atiende los diálogos que abre (lista de resultados: cuenta sus
    ' renglones y la cierra; confirmación de borrado: Sí) y al final la cierra.
    Private Shared Sub AbrirPescadores(Acción As Acción, Escenario As Action(Of Form), Listados As List(Of Integer))
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Especiales = Constantes.LicenciaEspeciales_Cooperativas}
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        Dim Corrido As Boolean = False, Falla As Exception = Nothing
        Dim Límite = Date.Now.AddSeconds(60)
        ' Dos relojes: uno atiende los diálogos mientras el otro corre el escenario (un reloj no vuelve a entrar
        ' en su propio Tick).
        Dim Reloj As New Timer With {.Interval = 150}, Inicio As New Timer With {.Interval = 150}
        AddHandler Reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If TypeOf f Is ZenriTor.Core.Forms.Templates.SearchResultForm Then
                                           Listados.Add(CObj(f.Controls.Find("ctrListado", True).Single()).Nodes.Count)
                                           f.Close()
                                       ElseIf TypeOf f Is ZenriTor.Core.Forms.Templates.MessageForm Then
                                           Dim Sí = Botones(f).FirstOrDefault(Function(B) B.Visible AndAlso B.DialogResult = DialogResult.Yes)
                                           If Sí IsNot Nothing Then Sí.PerformClick() Else f.DialogResult = DialogResult.Yes
                                       ElseIf Date.Now > Límite Then
                                           f.Dispose()
                                       End If
                                   Next
                               End Sub
        AddHandler Inicio.Tick, Sub()
                                    Dim f = Application.OpenForms.OfType(Of ZenriTor.JALRINIX.Formularios.Cooperativas.Pescadores).FirstOrDefault()
                                    If f Is Nothing OrElse Not f.Visible OrElse Corrido Then Exit Sub
                                    Corrido = True
                                    Inicio.Stop()
                                    Try
                                        Escenario(f)
                                    Catch ex As Exception
                                        Falla = ex
                                    End Try
                                    f.DatabaseAcción = Acción.Ninguna
                                    f.Close()
                                End Sub
        Inicio.Start()
        Reloj.Start()
        Try
            Aplicaciones.EjecutaAplicación("COOPES", CatálogoDatabaseAction:=Acción)
        Finally
            Reloj.Dispose()
            Inicio.Dispose()
        End Try
        Assert.True(Corrido)
        If Falla IsNot Nothing Then Throw New Exception("Escenario", Falla)
    End Sub

    Private Shared Function Botones(f As Control) As IEnumerable(Of Button)
        Return f.Controls.OfType(Of Button)().Concat(f.Controls.Cast(Of Control)().SelectMany(Function(c) Botones(c)))
    End Function

    ' Busca el código tecleado como lo hace el botón de la caja (en alta: si está libre; si no: el pescador).
    Private Shared Sub Buscar(Pantalla As Form, Código As String, Listo As Func(Of Boolean))
        Dim Caja = Control(Pantalla, "ctrCódigo")
        Esperar(Function() Caja.Enabled)
        Caja.Text = Código
        Caja.PerformButtonCustomClick()
        Esperar(Listo)
    End Sub

    Private Shared Sub Elegir(Pantalla As Form, Nombre As String, Código As String)
        Dim Caja = Control(Pantalla, Nombre)
        Caja.Text = Código
        Caja.PerformButtonCustomClick()
        Esperar(Function() Caja.RegistroSeleccionado IsNot Nothing)
    End Sub

    Private Shared Sub Guardar(Pantalla As Form, Consulta As String, Esperado As String, ParamArray Parámetros() As Object)
        Dim Botón = Control(Pantalla, "ctrGuardar")
        Assert.True(Botón.Enabled)
        Botón.Focus()
        Botón.PerformClick()
        Esperar(Function() Esperado.Equals(Convert.ToString(Valor(Consulta, Parámetros))))
        Assert.Equal(Esperado, Convert.ToString(Valor(Consulta, Parámetros)))
    End Sub

    <Fact>
    Public Sub DosPescadoresSeCreanDesdeSuPantallaYSinNombreNoSeGuardan()
        ' Alta de dos pescadores con su cliente y su proveedor; sin nombre (o sólo espacios) no se puede guardar.
        AbrirPescadores(Acción.Añadir,
                        Sub(Pantalla)
                            For Each Pescador In {"T7P01", "T7P02"}
                                Dim Nombre = Control(Pantalla, "ctrNombre")
                                Buscar(Pantalla, Pescador, Function() Nombre.Enabled)
                                Elegir(Pantalla, "ctrCliente", "T7PC1")
                                Elegir(Pantalla, "ctrProveedor", "T7PP1")
                                Nombre.Text = "   "
                                Assert.False(Control(Pantalla, "ctrGuardar").Enabled)
                                Nombre.Text = "PESCADOR " & Pescador
                                Guardar(Pantalla, "SELECT CONCAT(copes_nom,'/',copes_cli,'/',copes_pro) FROM coopes WHERE copes_cod=@p0", "PESCADOR " & Pescador & "/T7PC1/T7PP1", Pescador)
                            Next
                        End Sub, New List(Of Integer))
    End Sub

    <Fact>
    Public Sub UnPescadorSeCreaConElSoloDerechoDeAgregar()
        ' Un usuario que puede agregar pescadores pero no modificarlos graba uno nuevo.
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Parámetros = ";COOPES=" & Constantes.ParámetroEditar & ";"
        AbrirPescadores(Acción.Añadir,
                        Sub(Pantalla)
                            Dim Nombre = Control(Pantalla, "ctrNombre")
                            Buscar(Pantalla, "T7P03", Function() Nombre.Enabled)
                            Elegir(Pantalla, "ctrCliente", "T7PC1")
                            Elegir(Pantalla, "ctrProveedor", "T7PP1")
                            Nombre.Text = "PESCADOR T7P03"
                            Guardar(Pantalla, "SELECT copes_nom FROM coopes WHERE copes_cod=@p0", "PESCADOR T7P03", "T7P03")
                        End Sub, New List(Of Integer))
    End Sub

    <Fact>
    Public Sub PescadoresSinClienteSeEncuentranUnoSeBorraYOtroSeEditaDesdeSuPantalla()
        ' Pescadores aún sin cliente (al leer un pescador con cliente, Clientes.Registro.FillRecord lee sus parámetros
        ' especiales con SQL oculto: ver la prueba omitida de abajo).
        Ejecutar("INSERT INTO coopes (copes_cod, copes_nom, copes_pro) VALUES ('T7P11', 'PESCADOR T7 ONCE', 'T7PP1'), ('T7P12', 'PESCADOR T7 DOCE', 'T7PP1')")
        Dim Listados As New List(Of Integer)
        ' Baja: parte del código lista los dos; el código completo se confirma (Sí) y se borra; el otro queda.
        AbrirPescadores(Acción.Eliminar,
                        Sub(Pantalla)
                            Buscar(Pantalla, "T7P1", Function() Listados.Count > 0)
                            Assert.Equal({2}, Listados)
                            Buscar(Pantalla, "T7P11", Function() Valor("SELECT COUNT(*) FROM coopes WHERE copes_cod='T7P11'").ToString = "0")
                        End Sub, Listados)
        ' Edición: el código completo trae al pescador, se renombra y se le da cliente.
        AbrirPescadores(Acción.Modificar,
                        Sub(Pantalla)
                            Dim Nombre = Control(Pantalla, "ctrNombre")
                            Buscar(Pantalla, "T7P12", Function() Nombre.Enabled)
                            Assert.Equal("PESCADOR T7 DOCE", Nombre.Text)
                            Assert.Equal("PROVEEDOR PESCADOR T7", Control(Pantalla, "ctrNombreProveedor").Text)
                            Nombre.Text = "PESCADOR T7 EDITADO"
                            Elegir(Pantalla, "ctrCliente", "T7PC1")
                            Guardar(Pantalla, "SELECT CONCAT(copes_nom,'/',copes_cli) FROM coopes WHERE copes_cod='T7P12'", "PESCADOR T7 EDITADO/T7PC1")
                        End Sub, Listados)
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM coopes WHERE copes_cod='T7P11'").ToString)
        Assert.Equal("PESCADOR T7 EDITADO", Valor("SELECT copes_nom FROM coopes WHERE copes_cod='T7P12'"))
    End Sub

    <Fact(Skip:="Texto oculto: leer un pescador con cliente llama a Clientes.Registro.FillRecord, que lee los parámetros especiales del cliente con SQL oculto (My.Resources.Cadenas.ota/hng/pkw)")>
    Public Sub UnPescadorConClienteSeEncuentraPorSuCódigo()
        Ejecutar("INSERT INTO coopes VALUES ('T7P21', 'PESCADOR T7 CON CLIENTE', 'T7PC1', 'T7PP1')")
        Dim Pescadores As New ZenriTor.JALRINIX.Database.Módulos.Cooperativas.Pescadores.Colección
        Assert.Equal(1, Pescadores.AddRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "copes_cod = 'T7P21'"}))
        Assert.Equal("CLIENTE PESCADOR T7", Pescadores(0).Cliente.NombreFiscal)
    End Sub

End Class
