Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Pantallas de la sección General (Formularios/Generales) abiertas como las abre su entrada del
''' menú, sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global
''' que llenaría el arranque tras la licencia: conexión, sucursal 01, usuario ADMIN.
''' </summary>
Public Class GeneralesFormulariosTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ' La empresa de trabajo, leída de la base como la deja el arranque.
        VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro
        VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.FillRecord()
    End Sub

    Private Shared Function Valor(Sql As String) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            Conexión.Open()
            Return Comando.ExecuteScalar()
        End Using
    End Function

    ' Atiende la pantalla (y su trabajo de fondo) hasta que se cumpla la condición o pasen 10 s.
    Private Shared Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub LaEmpresaSinNombreFiscalNoSePuedeGuardar()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.Empresa With {
            .ClaveAutorizada = "GENEMP", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Visualizar}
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

End Class
