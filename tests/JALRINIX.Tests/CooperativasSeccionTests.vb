Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports Acción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum

''' <summary>
''' Cooperativas y Restaurantes (second session): pescadores por su pantalla (COOPES) y el servidor de
''' pedidos de Restaurantes, sobre la base de sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado
''' global que llenaría el arranque tras la licencia.
''' </summary>
Public Class CooperativasSeccionTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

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

    Private Shared Function Valor(Sql As String) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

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
    Public Sub Sonda()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Cooperativas.Pescadores With {.ClaveAutorizada = "COOPES", .DatabaseAcción = Acción.Añadir}
        Try
            Pantalla.Show()
            Dim Código = Control(Pantalla, "ctrCódigo"), Nombre = Control(Pantalla, "ctrNombre")
            Dim Cliente = Control(Pantalla, "ctrCliente"), Proveedor = Control(Pantalla, "ctrProveedor"), Guardar = Control(Pantalla, "ctrGuardar")
            Esperar(Function() Código.Enabled)
            Console.WriteLine("codigo enabled " & Código.Enabled)
            Código.Text = "T7P01"
            Código.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Console.WriteLine("nombre enabled " & Nombre.Enabled)
            Nombre.Text = "PESCADOR T7 UNO"
            Cliente.Text = "T7PC1"
            Cliente.PerformButtonCustomClick()
            Esperar(Function() Cliente.RegistroSeleccionado IsNot Nothing)
            Console.WriteLine("cliente " & (Cliente.RegistroSeleccionado IsNot Nothing))
            Proveedor.Text = "T7PP1"
            Proveedor.PerformButtonCustomClick()
            Esperar(Function() Proveedor.RegistroSeleccionado IsNot Nothing)
            Console.WriteLine("proveedor " & (Proveedor.RegistroSeleccionado IsNot Nothing) & " guardar " & Guardar.Enabled)
            Guardar.Focus()
            Console.WriteLine("foco " & Guardar.HasFocus)
            Guardar.PerformClick()
            Esperar(Function() Valor("SELECT COUNT(*) FROM coopes WHERE copes_cod='T7P01'").ToString = "1")
            Console.WriteLine("guardado " & Valor("SELECT COUNT(*) FROM coopes WHERE copes_cod='T7P01'").ToString)
        Finally
            Pantalla.Dispose()
        End Try
    End Sub

End Class
