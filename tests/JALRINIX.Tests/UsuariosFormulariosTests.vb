Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Grupos de usuarios (Formularios/Generales/GruposUsuarios) abierto como su entrada del menú
''' (GENGPOUSU), sobre la base sembrada por sql/crear-base.sh, con el estado global que llenaría el
''' arranque tras la licencia: conexión, sucursal 01, usuario ADMIN.
''' </summary>
Public Class UsuariosFormulariosTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    ''' <summary>
    ''' La ventana principal no compila aún: esta ventana hace sus veces con los dos menús cuyas
    ''' opciones (etiqueta = clave de la aplicación) arma GruposUsuarios en su árbol de permisos.
    ''' </summary>
    Public Class VentanaConMenús
        Inherits Form
        Public ctrMenúParámetros As New DevComponents.DotNetBar.Bar
        Public ctrMenúParámetros2 As New DevComponents.DotNetBar.Bar
        Public Sub New()
            ctrMenúParámetros.Items.Add(New DevComponents.DotNetBar.ButtonItem With {.Text = "Grupos de usuarios...", .Tag = "GENGPOUSU"})
        End Sub
    End Class

    Public Sub New()
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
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

    Private Shared Function Campo(Pantalla As Object, Nombre As String) As Object
        Dim Tipo = Pantalla.GetType()
        Do
            Dim F = Tipo.GetField("_" & Nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If F IsNot Nothing Then Return F.GetValue(Pantalla)
            Tipo = Tipo.BaseType
        Loop Until Tipo Is Nothing
        Return Nothing
    End Function

    <Fact>
    Public Sub UnDerechoNegadoApagaSuAcción()
        ' El usuario tiene negado agregar en grupos de usuarios: ";GENGPOUSU=|C|:;".
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Parámetros = ";GENGPOUSU=" & Constantes.ParámetroAgregar & ":;"
        Dim Principal As New VentanaConMenús
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.GruposUsuarios With {.ClaveAutorizada = "GENGPOUSU"}
        Try
            Principal.Show()
            Pantalla.Show()
            Application.DoEvents()
            Assert.False(CType(Campo(Pantalla, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem).Enabled)
            Assert.True(CType(Campo(Pantalla, "ctrToolItemEdit"), DevComponents.DotNetBar.ButtonItem).Enabled)
        Finally
            Pantalla.Dispose()
            Principal.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LosDerechosDeUnGrupoSeGuardanYSeLeen()
        Dim Principal As New VentanaConMenús
        Dim Pantalla As New ZenriTor.JALRINIX.Formularios.Generales.GruposUsuarios With {
            .ClaveAutorizada = "GENGPOUSU", .DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar}
        Try
            Principal.Show()
            Pantalla.Show()
            Dim Árbol = CType(Campo(Pantalla, "ctrParámetros"), DevComponents.AdvTree.AdvTree)
            Esperar(Function() Árbol.Nodes.Count > 0)
            Dim Código = CType(Campo(Pantalla, "ctrCódigo"), ZenriTor.Core.Forms.Controles.SearchTextBoxX)
            ' Sin código, el botón del código pide el siguiente libre y pasa a edición.
            Código.PerformButtonCustomClick()
            Dim Nombre As Control = Pantalla.Controls.Find("ctrNombre", True).Single()
            Esperar(Function() Código.Text.Length > 0 AndAlso Nombre.Enabled)
            Dim Clave = Código.Text
            Nombre.Text = "GRUPO DE PRUEBA"
            ' Ver y editar concedidos, agregar negado (casilla de la celda 1 sin marcar).
            Árbol.Nodes(0).Checked = True
            Árbol.Nodes(0).Cells(1).Checked = False
            Árbol.Nodes(0).Cells(2).Checked = True
            Árbol.Nodes(0).Cells(3).Checked = True
            CType(Campo(Pantalla, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
            Esperar(Function() Valor("SELECT COUNT(*) FROM gengpousu WHERE ggus_cod='" & Clave & "'").ToString = "1")
            Dim Guardados = CStr(Valor("SELECT ggus_par FROM gengpousu WHERE ggus_cod='" & Clave & "'"))
            Valor("DELETE FROM gengpousu WHERE ggus_cod='" & Clave & "'")

            ' El usuario con esos derechos no puede agregar, sí editar.
            Dim Usuario As New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Parámetros = Guardados}
            Assert.Contains(Constantes.ParámetroAgregar, Usuario.GetAcciónParams("GENGPOUSU"))
            Assert.DoesNotContain(Constantes.ParámetroEditar, Usuario.GetAcciónParams("GENGPOUSU"))
        Finally
            Pantalla.Dispose()
            Principal.Dispose()
        End Try
    End Sub

End Class
