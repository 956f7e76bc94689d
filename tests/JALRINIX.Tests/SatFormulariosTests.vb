Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Catálogos SAT por su propio formulario, sobre la base sembrada por sql/crear-base.sh (MariaDB en
''' 127.0.0.1), con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class SatFormulariosTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        Ejecutar("DELETE FROM satadu WHERE sadu_cod LIKE 'T7A%'")
        Ejecutar("INSERT INTO satadu (sadu_cod, sadu_nom) VALUES ('T7A1', 'ADUANA T7 UNO'), ('T7A10', 'ADUANA T7 DIEZ'), ('T7A2', 'ADUANA T7 DOS')")
    End Sub

    Private Shared Sub Ejecutar(Sql As String)
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Comando.ExecuteNonQuery()
        End Using
    End Sub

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

    <Fact>
    Public Sub LaPantallaDeAduanasListaLasCoincidenciasYEncuentraLaDelCódigo()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.SAT.Aduanas With {
            .ClaveAutorizada = "SATADU", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update}
        ' El selector de resultados es modal: un temporizador del mismo hilo cuenta sus renglones y lo cierra.
        Dim Listados As New List(Of Integer)
        Dim Reloj As New Timer With {.Interval = 200}
        AddHandler Reloj.Tick, Sub()
                                   For Each Ventana In Application.OpenForms.OfType(Of ZenriTor.Core.Forms.Templates.SearchResultForm).ToList()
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
            Código.PerformButtonCustomClick()
            Esperar(Function() Listados.Count > 0)
            Assert.Equal({3}, Listados)
            ' El código completo: se muestra esa aduana (aunque T7A10 también empiece así) para editarla.
            Esperar(Function() Código.Enabled)
            Código.Text = "T7A1"
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Assert.Equal("ADUANA T7 UNO", Nombre.Text)
            Assert.Equal({3}, Listados)
        Finally
            Reloj.Dispose()
            Pantalla.Dispose()
        End Try
    End Sub

End Class
