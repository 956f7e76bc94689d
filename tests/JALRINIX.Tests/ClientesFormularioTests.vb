Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Catálogo de clientes por su propio formulario, sobre la base sembrada por sql/crear-base.sh (con
''' sql/24-clientes.sql), con el estado global que deja el arranque tras la licencia. VENCLISMALL abre
''' Formularios.Ventas.ClientesResumido con la clave VENCLI (Aplicaciones.Ejecutar, EjecutaAplicación); aquí se crea
''' como lo hace EjecutaAplicación y se muestra sin modo para manejarla. Las ventanas modales que abre (la
''' lista de resultados de una búsqueda, la confirmación de una baja) las contesta un temporizador.
''' </summary>
Public Class ClientesFormularioTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. The application
    ''' catalogue is filled only while it is empty. The global connection, branch "01" and user
    ''' "ADMIN" are set because the forms read them. Rows left by an earlier run are deleted so that
    ''' 0000000001, the first code of the series, is free for the proposal the first test expects.
    ''' </summary>
    Public Sub New()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        With VariablesGlobales.EstructuraGlobal
            .MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
            .SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
            .UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        End With
        Ejecutar("DELETE FROM vencli WHERE vcli_cod='0000000001' OR vcli_cod LIKE 'T24%'")
    End Sub

    ''' <summary>
    ''' Each statement opens its own connection, apart from the global one, and returns the first
    ''' column of the first row, or Nothing for DELETE. Callers compare that Object with 1 or 0
    ''' through late binding, or convert it with CLng or CDec.
    ''' </summary>
    Private Shared Function Ejecutar(Sql As String) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' The property is looked up on the type passed in, not on the object's runtime type, so a
    ''' member declared in CatalogForm is found by passing that type. An unknown name makes
    ''' GetProperty return Nothing and the call fail with a NullReferenceException.
    ''' </summary>
    Private Shared Function Miembro(Objeto As Object, Tipo As Type, Nombre As String) As Object
        Return Tipo.GetProperty(Nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Objeto)
    End Function

    ' Como al teclear: el cambio queda marcado como hecho por el usuario antes de avisar del texto nuevo.
    Private Shared Sub Escribir(Caja As Object, Texto As String)
        ' Caja is late-bound, so any control with Modified and Text properties can be passed.
        Caja.Modified = True
        Caja.Text = Texto
    End Sub

    <Fact>
    Public Sub ElCatálogoDeClientesDaDeAltaBuscaPorNombreEditaYElimina()
        ' The form is built by type name from the VENCLISMALL entry, searched in the assembly that
        ' holds ClientesResumido, and cast to CatalogForm. If that assembly has no type with the
        ' entry's name, CreateInstance returns Nothing.
        Dim Pantalla = CType(GetType(ZenriTor.JALRINIX.Formularios.Ventas.ClientesResumido).Assembly.CreateInstance(
            "ZenriTor.JALRINIX." & VariablesGlobales.Aplicaciones("VENCLISMALL").Formulario), ZenriTor.Core.Forms.Templates.CatalogForm)
        Pantalla.ClaveAutorizada = "VENCLI"
        ' Lista stays -1 and Pregunta stays Nothing until the timer meets a result list or a
        ' message window, so the later asserts show whether those windows appeared at all.
        Dim Lista As Integer = -1, Pregunta As String = Nothing
        ' A WinForms Timer ticks on the UI thread, including inside a modal window's message loop.
        ' That lets it answer every 300 ms the dialogs that block the test's own calls.
        Using Reloj As New Timer With {.Interval = 300}
            AddHandler Reloj.Tick, Sub()
                                       For Each Ventana In Application.OpenForms.Cast(Of Form).ToList()
                                           If TypeOf Ventana Is ZenriTor.Core.Forms.Templates.SearchResultForm Then
                                               ' The number of matches is recorded, then the first
                                               ' node is chosen and confirmed. The search for "T24
                                               ' DOS" expects exactly one match.
                                               Dim Listado = Miembro(Ventana, Ventana.GetType, "ctrListado")
                                               Lista = Listado.Nodes.Count
                                               Listado.SelectedNode = Listado.Nodes(0)
                                               Miembro(Ventana, Ventana.GetType, "ctrSeleccionar").PerformClick()
                                           ElseIf TypeOf Ventana Is ZenriTor.Core.Forms.Templates.MessageForm Then
                                               ' The message text is kept, then the first visible
                                               ' button of the two whose result is Yes or OK is
                                               ' clicked, so every question is accepted. If no
                                               ' button fits, First throws inside the tick.
                                               Pregunta = Ventana.Controls.Find("ctrMensaje", True).Single().Text
                                               Ventana.Controls.Find("ctrBotón1", True).OfType(Of Button)().Concat(Ventana.Controls.Find("ctrBotón2", True).OfType(Of Button)()) _
                                                   .First(Function(B) B.Visible AndAlso (B.DialogResult = DialogResult.Yes OrElse B.DialogResult = DialogResult.OK)).PerformClick()
                                           End If
                                       Next
                                   End Sub
            Reloj.Start()
            Try
                Pantalla.Show()
                Dim Código = Control(Pantalla, "ctrCódigo"), Nombre = Control(Pantalla, "ctrNombreFiscal"), Guardar = Control(Pantalla, "ctrGuardar")
                ' The code box becomes enabled only once the form has finished opening, so the
                ' test does not type into it earlier.
                Esperar(Function() Código.Enabled)

                ' Alta: con el código vacío se propone el primero de la serie (el código anterior no se puede leer:
                ' GetSiguienteCódigo depende de texto oculto); sin nombre no se graba.
                Código.Text = ""
                ' With the code empty, the custom button asks for a proposed code. The
                ' constructor's cleanup is what makes 0000000001 the expected value.
                Código.PerformButtonCustomClick()
                Esperar(Function() Nombre.Enabled)
                Assert.Equal("0000000001", Código.Text)
                ' A name made only of spaces must still leave Guardar disabled.
                Escribir(Nombre, "   ")
                Assert.False(Guardar.Enabled)
                Escribir(Nombre, "CLIENTE T24 UNO")
                Assert.True(Guardar.Enabled)
                Guardar.PerformClick()
                ' The save is not awaited directly: the test polls until the form is back at code
                ' entry and the row exists.
                Esperar(Function() Código.Enabled AndAlso Ejecutar("SELECT COUNT(*) FROM vencli WHERE vcli_cod='0000000001'") = 1)
                Assert.Equal("CLIENTE T24 UNO", Ejecutar("SELECT vcli_nom_fis FROM vencli WHERE vcli_cod='0000000001'"))

                ' Segundo cliente con su código escrito.
                Código.Text = "T24B"
                Código.PerformButtonCustomClick()
                Esperar(Function() Nombre.Enabled)
                Escribir(Nombre, "CLIENTE T24 DOS")
                Guardar.PerformClick()
                Esperar(Function() Código.Enabled AndAlso Ejecutar("SELECT COUNT(*) FROM vencli WHERE vcli_cod='T24B'") = 1)

                ' Edición: hallado por su nombre.
                Miembro(Pantalla, GetType(ZenriTor.Core.Forms.Templates.CatalogForm), "ctrToolItemEdit").Checked = True
                ' In edit mode a text that is not a code is searched by name. The timer picks the
                ' single result, which loads code T24B and its name.
                Código.Text = "T24 DOS"
                Código.PerformButtonCustomClick()
                Esperar(Function() Nombre.Enabled)
                Assert.Equal(1, Lista)
                Assert.Equal("T24B", Código.Text)
                Assert.Equal("CLIENTE T24 DOS", Nombre.Text)
                Escribir(Nombre, "CLIENTE T24 DOS EDITADO")
                Guardar.PerformClick()
                ' Calling Equals on the literal tolerates Nothing or the old name while the update
                ' is still pending.
                Esperar(Function() "CLIENTE T24 DOS EDITADO".Equals(Ejecutar("SELECT vcli_nom_fis FROM vencli WHERE vcli_cod='T24B'")))
                Assert.Equal("CLIENTE T24 DOS EDITADO", Ejecutar("SELECT vcli_nom_fis FROM vencli WHERE vcli_cod='T24B'"))

                ' Baja, confirmada.
                Esperar(Function() Código.Enabled)
                Miembro(Pantalla, GetType(ZenriTor.Core.Forms.Templates.CatalogForm), "ctrToolItemDelete").Checked = True
                Código.Text = "T24B"
                ' In delete mode, looking up the code raises a confirmation. The timer accepts it,
                ' so the wait ends once the row is gone.
                Código.PerformButtonCustomClick()
                Esperar(Function() Ejecutar("SELECT COUNT(*) FROM vencli WHERE vcli_cod='T24B'") = 0)
                Assert.NotNull(Pregunta)
                Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM vencli WHERE vcli_cod='T24B'")))
                ' The first client must still exist, which shows that the delete touched only
                ' T24B.
                Assert.Equal(1L, CLng(Ejecutar("SELECT COUNT(*) FROM vencli WHERE vcli_cod='0000000001'")))
            Finally
                ' The timer is stopped before the form is disposed, and the rows are deleted even
                ' when an assert fails, so the next run again gets 0000000001 proposed.
                Reloj.Stop()
                Pantalla.Dispose()
                Ejecutar("DELETE FROM vencli WHERE vcli_cod='0000000001' OR vcli_cod LIKE 'T24%'")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EditarUnClienteConservaSuTipoGiroYRégimenFiscal()
        ' La semilla no marca tipo, giro ni régimen por omisión: un cliente nuevo queda sin ellos; uno dado de alta ya los tiene.
        Ejecutar("INSERT INTO vencli (vcli_cod, vcli_nom_fis, vcli_rfc, vcli_tip, vcli_gir, vcli_reg_fis) VALUES ('T24C', 'CLIENTE T24 TRES', 'XAXX010101000', '01', '01', '616')")
        Dim Pantalla = CType(GetType(ZenriTor.JALRINIX.Formularios.Ventas.ClientesResumido).Assembly.CreateInstance(
            "ZenriTor.JALRINIX." & VariablesGlobales.Aplicaciones("VENCLISMALL").Formulario), ZenriTor.Core.Forms.Templates.CatalogForm)
        Pantalla.ClaveAutorizada = "VENCLI"
        Try
            Pantalla.Show()
            Dim Código = Control(Pantalla, "ctrCódigo"), Nombre = Control(Pantalla, "ctrNombreFiscal"), Guardar = Control(Pantalla, "ctrGuardar")
            Esperar(Function() Código.Enabled)
            Miembro(Pantalla, GetType(ZenriTor.Core.Forms.Templates.CatalogForm), "ctrToolItemEdit").Checked = True
            Código.Text = "T24C"
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Escribir(Nombre, "CLIENTE T24 TRES EDITADO")
            Guardar.PerformClick()
            Esperar(Function() "CLIENTE T24 TRES EDITADO".Equals(Ejecutar("SELECT vcli_nom_fis FROM vencli WHERE vcli_cod='T24C'")))
            Assert.Equal("CLIENTE T24 TRES EDITADO", Ejecutar("SELECT vcli_nom_fis FROM vencli WHERE vcli_cod='T24C'"))
            ' CONCAT_WS joins the three columns with '|' so one comparison checks them all. It
            ' skips NULL columns, so a lost value changes the string and fails the assert.
            Assert.Equal("01|01|616", Ejecutar("SELECT CONCAT_WS('|', vcli_tip, vcli_gir, vcli_reg_fis) FROM vencli WHERE vcli_cod='T24C'"))
        Finally
            Pantalla.Dispose()
            ' This test never creates 0000000001, so only the T24 codes are removed.
            Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T24%'")
        End Try
    End Sub

End Class
