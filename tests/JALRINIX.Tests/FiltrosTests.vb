Imports Xunit
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Filtros de reportes y consultas, por el código de la primera versión, sobre la base sembrada por
''' sql/crear-base.sh (MariaDB en 127.0.0.1), con el estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class FiltrosTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
        ' Acceso a todas las sucursales, como lo deja el grupo del administrador.
        VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo = New ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {
            .Código = "ADMIN", .Parámetros = ";" & Constantes.AcciónSucursalesDeAcceso & "=" & Constantes.NP_ALL & ";"}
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
            Assert.StartsWith("'01'", Filtro.objRetorno.ConsultaInicial) ' todas las sucursales marcadas, la 01 primero
            Assert.Equal("2024-01-01", Filtro.objRetorno.FechaInicial)
        Finally
            Filtro.Dispose()
        End Try
    End Sub

    Private Shared Sub Sql(Sentencia As String)
        Using Conexión As New MySql.Data.MySqlClient.MySqlConnection(Cadena)
            Conexión.Open()
            Call New MySql.Data.MySqlClient.MySqlCommand(Sentencia, Conexión).ExecuteNonQuery()
        End Using
    End Sub

    ' Acepta el filtro como lo haría el usuario: fechas puestas y clic en Aceptar.
    Private Shared Sub Aceptar(Filtro As Form, Del As Date, Al As Date)
        CType(Filtro.Controls.Find("ctrDelFecha", True).Single(), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = Del
        CType(Filtro.Controls.Find("ctrAlFecha", True).Single(), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = Al
        CType(Filtro.Controls.Find("ctrAceptar", True).Single(), DevComponents.DotNetBar.ButtonX).PerformClick()
    End Sub

    <Fact>
    Public Sub ElFiltroDeMovimientosDeComprasArmaSuConsultaConElRangoDeFechas()
        Dim Filtro As New ZenriTor.JALRINIX.Filtros.Compras.Movimientos With {.ClaveAutorizada = "COMREP"}
        ' Un pago al proveedor dentro del rango y otro fuera.
        Sql("INSERT INTO compro (cpro_cod,cpro_nom_fis) VALUES ('FILTRO','PROVEEDOR DEL FILTRO');" &
            "INSERT INTO comdoc (cdoc_suc,cdoc_tip,cdoc_fol,cdoc_pro,cdoc_fch,cdoc_sta) VALUES ('01',2,'FILTRO1','FILTRO','2024-05-05','A'),('01',2,'FILTRO2','FILTRO','2025-01-02','A')")
        Try
            Filtro.Show()
            Aceptar(Filtro, New Date(2024, 1, 1), New Date(2024, 12, 31))
            Assert.Equal(DialogResult.Yes, Filtro.DialogResult)
            Assert.Equal("cdoc_suc = @Sucursal AND DATE(cdoc_fch) BETWEEN @Del AND @Al", Filtro.objRetorno.Parámetros.Where)
            ' La sentencia que arma el reporte con lo devuelto corre en MariaDB y sólo trae documentos del rango.
            Dim Sentencia = ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Filtro.objRetorno.ConsultaSql, Filtro.objRetorno.Parámetros)
            Dim Tabla = ZenriTor.Core.Database.Funciones.EjecutarConsulta(Cadena, Sentencia, , Filtro.objRetorno.Parámetros)
            Dim Folios = Tabla.Rows.Cast(Of DataRow).Select(Function(R) R("Documento_Folio").ToString).ToList
            Assert.Contains("FILTRO1", Folios)
            Assert.DoesNotContain("FILTRO2", Folios)
        Finally
            Filtro.Dispose()
            Sql("DELETE FROM comdoc WHERE cdoc_pro='FILTRO'; DELETE FROM compro WHERE cpro_cod='FILTRO'")
        End Try
    End Sub

    <Fact>
    Public Sub ElFiltroDeSqlPersonalizadoMuestraLosFiltrosQuePideElReporteYDevuelveSuPlantilla()
        Dim Filtro As New ZenriTor.JALRINIX.Filtros.Personalizados.SQLPersonalizado With {.ClaveAutorizada = "REPFILTRO",
            .Filtros = "SELECT * FROM vendoc WHERE vdoc_suc = " & Constantes.Filtro_Sucursal}
        Try
            Filtro.Show()
            ' Sólo el filtro cuya marca trae el SQL del reporte queda a la vista.
            Assert.True(Filtro.Controls.Find("ctrFiltroSucursal", True).Single().Visible)
            Assert.False(Filtro.Controls.Find("ctrFiltroCliente", True).Single().Visible)
            Aceptar(Filtro, New Date(2024, 3, 1), New Date(2024, 3, 31))
            Assert.Equal(DialogResult.Yes, Filtro.DialogResult)
            ' No ejecuta el SQL: devuelve la plantilla con las marcas que llena el llamador y el rango en formato de MariaDB (el "Al" hasta el final de su día).
            Assert.Contains("$Criterios", Filtro.objRetorno.ConsultaSql)
            Assert.Equal("2024-03-01", Filtro.objRetorno.FechaInicial)
            Assert.Equal("2024-03-31 23:59:59", Filtro.objRetorno.FechaFinal) ' hasta el final del último día
        Finally
            Filtro.Dispose()
        End Try
    End Sub

End Class
