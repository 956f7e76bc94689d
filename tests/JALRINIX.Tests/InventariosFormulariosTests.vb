Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Pantallas de Inventarios (Formularios/Inventarios) abiertas como las abre su entrada del menú,
''' sobre la base sembrada por sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que
''' llenaría el arranque tras la licencia: conexión, sucursal 01, usuario ADMIN.
''' </summary>
Public Class InventariosFormulariosTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
        ' La licencia como la deja el rechazo del arranque (demostrativa, sin vigencia).
        VariablesGlobales.EstructuraGlobal.Licencia = New Licencia.DatosLicencia With {.Vigencia = Nothing, .EsDemostrativo = True}
    End Sub

    Private Shared Function Ejecutar(Sql As String, ParamArray Parámetros() As Object) As Object
        Using Conexión As New MySqlConnection(Cadena), Comando As New MySqlCommand(Sql, Conexión)
            For i = 0 To Parámetros.Length - 1
                Comando.Parameters.AddWithValue("@p" & i, Parámetros(i))
            Next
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
    Public Sub LaPantallaDeParámetrosGuardaLosCambios()
        Dim Antes = CBool(Ejecutar("SELECT icp_per_dup FROM invcfgpar"))
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Configuración.Parámetros With {
            .ClaveAutorizada = "INVCFGPAR", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar}
        Try
            Pantalla.Show()
            Dim Duplicados As Object = Pantalla.Controls.Find("ctrPermitirDuplicados", True).Single()
            ' Leídos los parámetros, la pantalla pasa a edición con el valor de la base.
            Esperar(Function() Duplicados.Enabled)
            Assert.True(Duplicados.Enabled)
            Assert.Equal(Antes, CBool(Duplicados.Value))
            Duplicados.Value = Not Antes
            CType(Pantalla.Controls.Find("ctrGuardar", True).Single(), DevComponents.DotNetBar.ButtonX).PerformClick()
            Esperar(Function() Pantalla.DialogResult = DialogResult.Yes)
            Assert.Equal(Not Antes, CBool(Ejecutar("SELECT icp_per_dup FROM invcfgpar")))
        Finally
            Pantalla.Dispose()
            Ejecutar("UPDATE invcfgpar SET icp_per_dup=@p0", Antes)
        End Try
    End Sub

    <Fact>
    Public Sub LaPantallaDeClasificacionesAgregaUnaClasificación()
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Inventarios.Clasificaciones With {
            .ClaveAutorizada = "INVCLF", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar}
        Dim Código As String = ""
        Try
            Pantalla.Show()
            Dim CódigoCaja = CType(Pantalla.Controls.Find("ctrCódigo", True).Single(), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
            Dim Nombre As Object = Pantalla.Controls.Find("ctrNombre", True).Single()
            Esperar(Function() CódigoCaja.Enabled)
            ' Sin código, el botón de la caja pide el siguiente folio y pasa a capturar el nombre.
            CódigoCaja.PerformButtonCustomClick()
            Esperar(Function() Nombre.Enabled)
            Código = CódigoCaja.Text
            Assert.NotEqual("", Código)
            Assert.Equal(0L, CLng(Ejecutar("SELECT COUNT(*) FROM invclf WHERE iclf_cod=@p0", Código)))
            Nombre.Text = "CLASIFICACION DE PRUEBA"
            CType(Pantalla.Controls.Find("ctrDíasAGarantizar", True).Single(), Object).Value = 15
            CType(Pantalla.Controls.Find("ctrGuardar", True).Single(), DevComponents.DotNetBar.ButtonX).PerformClick()
            ' Grabada, la pantalla vuelve a esperar un código.
            Esperar(Function() CódigoCaja.Enabled AndAlso Not Nombre.Enabled)
            Assert.Equal("CLASIFICACION DE PRUEBA", CStr(Ejecutar("SELECT iclf_nom FROM invclf WHERE iclf_cod=@p0", Código)))
            Assert.Equal(15, CInt(Ejecutar("SELECT iclf_dia_gar FROM invclf WHERE iclf_cod=@p0", Código)))
        Finally
            Pantalla.Dispose()
            If Código <> "" Then Ejecutar("DELETE FROM invclf WHERE iclf_cod=@p0", Código)
        End Try
    End Sub

End Class
