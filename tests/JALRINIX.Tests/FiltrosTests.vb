Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Filtros de reportes y consultas, por el código de la primera versión, sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class FiltrosTests

    Private Const Cadena As String = "Server=127.0.0.1;Port=3306;Database=jalrinix;Uid=jalrinix;Pwd=jalrinix;SslMode=None"

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        ' Acceso a todas las sucursales, como lo deja el grupo del administrador.
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {
            .Código = "ADMIN", .Parámetros = ";" & Constantes.AcciónSucursalesDeAcceso & "=" & Constantes.NP_ALL & ";"}
    End Sub

    ' Atiende la pantalla (y su trabajo de fondo) hasta que se cumpla la condición o pasen 10 s.
    Private Shared Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub ElFiltroDeAnálisisArmaElRangoDeFechasYLasSucursales()
        Dim Filtro As New ZenriTor.JALRINIX.Filtros.Gerenciales.Análisis With {.ClaveAutorizada = "GERREP"}
        Try
            Filtro.Show()
            Dim Sucursal As Object = Filtro.Controls.Find("ctrSucursal", True).Single()
            Esperar(Function() Sucursal.Enabled)
            Assert.True(Sucursal.Enabled)
            ' Las sucursales se leen de gensuc y quedan todas marcadas: "[01] MATRIZ".
            Assert.Equal("[01] MATRIZ", Sucursal.SubItems(0).Text)
            CType(Filtro.Controls.Find("ctrDelFecha", True).Single(), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 1, 1)
            CType(Filtro.Controls.Find("ctrAlFecha", True).Single(), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 12, 31)
            Dim Aceptar = CType(Filtro.Controls.Find("ctrAceptar", True).Single(), DevComponents.DotNetBar.ButtonX)
            Assert.True(Aceptar.Enabled)
            Aceptar.PerformClick()
            Assert.Equal(DialogResult.Yes, Filtro.DialogResult)
            Assert.Equal("2024-01-01,2024-12-31'", Filtro.objRetorno.ConsultaSql)
            Assert.Equal("'01'", Filtro.objRetorno.ConsultaInicial)
            Assert.Equal("2024-01-01", Filtro.objRetorno.FechaInicial)
        Finally
            Filtro.Dispose()
        End Try
    End Sub

End Class
