Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Catálogos SAT por su propio formulario, sobre la base sembrada por sql/crear-base.sh (MariaDB en
''' 127.0.0.1), con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class SatFormulariosTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor runs before every test. It
    ''' resets the global connection, branch and user that the forms read, then reseeds the customs
    ''' rows. T7A10 is seeded so that the prefix T7A1 also matches a second row. The prefix delete
    ''' before the insert lets each run start from exactly these three rows.
    ''' </summary>
    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Ejecutar("DELETE FROM satadu WHERE sadu_cod LIKE 'T7A%'")
        Ejecutar("INSERT INTO satadu (sadu_cod, sadu_nom) VALUES ('T7A1', 'ADUANA T7 UNO'), ('T7A10', 'ADUANA T7 DIEZ'), ('T7A2', 'ADUANA T7 DOS')")
    End Sub

    ''' <summary>
    ''' Opens its own connection for each statement instead of using the global MySqlConexión, so
    ''' seeding and cleanup run apart from the screen's connection.
    ''' </summary>
    Private Shared Sub Ejecutar(Sql As String)
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Comando.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub LaPantallaDeAduanasListaLasCoincidenciasYEncuentraLaDelCódigo()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.SAT.Aduanas With {
            .ClaveAutorizada = "SATADU", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update}
        ' El selector de resultados es modal: un temporizador del mismo hilo cuenta sus renglones y lo cierra.
        Dim Listados As New List(Of Integer)
        ' A WinForms Timer ticks on the UI thread through whatever message loop is running,
        ' including the loop of a modal dialog. The handler can therefore count and close the
        ' result selector while PerformButtonCustomClick is still waiting inside it.
        Dim Reloj As New Timer With {.Interval = 200}
        AddHandler Reloj.Tick, Sub()
                                   ' ToList takes a copy first, because closing a form can change
                                   ' Application.OpenForms while the loop is still walking it.
                                   For Each Ventana In Application.OpenForms.OfType(Of ZenriTor.Core.Forms.Templates.SearchResultForm).ToList()
                                       ' Records the row count of each selector that opened. The
                                       ' prefix T7A lists T7A1, T7A10 and T7A2, which gives 3.
                                       Listados.Add(CObj(Control(Ventana, "ctrListado")).Nodes.Count)
                                       Ventana.Close()
                                   Next
                               End Sub
        Try
            Reloj.Start()
            Pantalla.Show()
            Dim Código = Control(Pantalla, "ctrCódigo"), Nombre = Control(Pantalla, "ctrNombre")
            Esperar(Function() Código.Enabled)
            ' Parte de un código: se listan todas las aduanas que empiezan así.
            Código.Text = "T7A"
            ' A partial code does not match one record, so the screen opens the modal selector;
            ' the timer closes it after counting its rows.
            Código.PerformButtonCustomClick()
            Esperar(Function() Listados.Count > 0)
            ' Exactly one selector opened, and it listed all three seeded rows.
            Assert.Equal({3}, Listados)
            ' El código completo: se muestra esa aduana (aunque T7A10 también empiece así) para editarla.
            Esperar(Function() Código.Enabled)
            Código.Text = "T7A1"
            ' The exact code T7A1 loads its own record even though T7A10 shares the prefix. No
            ' selector opens, so Listados must still be {3} afterwards.
            Código.PerformButtonCustomClick()
            ' The name box becomes enabled once the record is loaded for editing; its text is
            ' checked only after that point.
            Esperar(Function() Nombre.Enabled)
            Assert.Equal("ADUANA T7 UNO", Nombre.Text)
            Assert.Equal({3}, Listados)
        Finally
            ' Disposing in Finally stops the timer and removes the form even when an assertion
            ' fails. Otherwise a later test could find the leftover form through
            ' Application.OpenForms.
            Reloj.Dispose()
            Pantalla.Dispose()
        End Try
    End Sub

    ' Como al teclear: el texto cambia marcado como modificado por el usuario.
    Private Shared Sub Escribir(Caja As Object, Texto As String)
        ' Caja is Object, so these members are bound at run time. Modificado is set again after
        ' the replacement, so the flag stays true whatever the SelectedText assignment did to it.
        Caja.Modificado = True
        Caja.SelectAll()
        Caja.SelectedText = Texto
        Caja.Modificado = True
    End Sub

    ''' <summary>
    ''' Shows the payment-forms screen in the given mode, types the code and presses the code box's
    ''' button. It returns once the name box is enabled, which means the record for that code is
    ''' ready to edit. The caller disposes the returned form.
    ''' </summary>
    Private Shared Function AbrirFormasDePago(Acción As ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum, Código As String) As Form
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.SAT.FormasDePago With {.ClaveAutorizada = "SATFORPAG", .DatabaseAcción = Acción}
        Pantalla.Show()
        Dim Caja = Control(Pantalla, "ctrCódigo")
        Esperar(Function() Caja.Enabled)
        Caja.Text = Código
        Caja.PerformButtonCustomClick()
        Esperar(Function() Control(Pantalla, "ctrNombre").Enabled)
        Return Pantalla
    End Function

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row, or Nothing when there are no rows.
    ''' MySQL returns COUNT(*) as Long, which is why the caller compares against 1L.
    ''' </summary>
    Private Shared Function Valor(Sql As String) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub LaPantallaDeFormasDePagoAgregaUnaFormaYLaRenombra()
        ' Removes leftovers so that AgregarInformación really adds T7F1 and the later count finds
        ' exactly one T7F row.
        Ejecutar("DELETE FROM satforpag WHERE sfpa_cod LIKE 'T7F%'")
        Dim Pantalla = AbrirFormasDePago(ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.AgregarInformación, "T7F1")
        Try
            Dim Nombre = Control(Pantalla, "ctrNombre"), Guardar = Control(Pantalla, "ctrGuardar")
            ' Un nombre en blanco no se puede guardar.
            Escribir(Nombre, "   ")
            ' A name made only of blanks counts as empty, so Save stays disabled.
            Assert.False(Guardar.Enabled)
            Escribir(Nombre, "FORMA T7 UNO")
            Assert.True(Guardar.Enabled)
            Guardar.PerformClick()
            ' Polls the database until the row shows the name; the assertion below then reports
            ' the actual value if it never appeared.
            Esperar(Function() "FORMA T7 UNO".Equals(Valor("SELECT sfpa_nom FROM satforpag WHERE sfpa_cod='T7F1'")))
            Assert.Equal("FORMA T7 UNO", Valor("SELECT sfpa_nom FROM satforpag WHERE sfpa_cod='T7F1'"))
        Finally
            Pantalla.Dispose()
        End Try

        ' En edición, el código exacto trae la forma de pago y sólo cambia su nombre.
        Pantalla = AbrirFormasDePago(ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.EditarInformación, "T7F1")
        Try
            Dim Nombre = Control(Pantalla, "ctrNombre")
            Assert.Equal("FORMA T7 UNO", Nombre.Text)
            Escribir(Nombre, "FORMA T7 EDITADA")
            Control(Pantalla, "ctrGuardar").PerformClick()
            Esperar(Function() "FORMA T7 EDITADA".Equals(Valor("SELECT sfpa_nom FROM satforpag WHERE sfpa_cod='T7F1'")))
            Assert.Equal("FORMA T7 EDITADA", Valor("SELECT sfpa_nom FROM satforpag WHERE sfpa_cod='T7F1'"))
            ' One row means that editing changed the existing record instead of inserting a second
            ' one.
            Assert.Equal(1L, Valor("SELECT COUNT(*) FROM satforpag WHERE sfpa_cod LIKE 'T7F%'"))
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LaInformaciónDelTimbradoTomaLasClavesSatYPideUnUUIDCompleto()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Especiales.InformaciónTimbradoFactura With {.ClaveAutorizada = "VENDOC"}
        Try
            Pantalla.Show()
            ' Cada clave escrita trae su nombre del catálogo SAT.
            For Each Caso In {"ctrMétodoDePago|PUE|Pago en una sola exhibición", "ctrFormaDePago|03|Transferencia electrónica de fondos", "ctrUsoDelCFDI|G03|Gastos en general"}
                Dim Partes = Caso.Split("|"c)
                Dim Caja = Control(Pantalla, Partes(0)), Nombre = Control(Pantalla, Partes(0) & "Nombre")
                Esperar(Function() Caja.Enabled)
                Caja.Text = Partes(1)
                Caja.PerformButtonCustomClick()
                Esperar(Function() Partes(2).Equals(Nombre.Text))
                Assert.Equal(Partes(2), Nombre.Text)
            Next
            ' El UUID a sustituir es opcional, pero si se escribe debe estar completo (36 caracteres).
            Dim UUID = Control(Pantalla, "ctrUUIDASustituir"), Guardar = Control(Pantalla, "ctrGuardar")
            Esperar(Function() UUID.Enabled)
            ' This is 35 characters, one short of a full UUID, so Save stays disabled. Adding the
            ' last character makes 36 and enables it.
            UUID.Text = "0B3F2D6E-5A1C-4E8B-9D7F-2C4A6E8B0D1"
            Assert.False(Guardar.Enabled)
            UUID.Text = "0B3F2D6E-5A1C-4E8B-9D7F-2C4A6E8B0D1F"
            Assert.True(Guardar.Enabled)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

End Class
