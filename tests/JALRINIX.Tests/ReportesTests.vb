Imports MySql.Data.MySqlClient
Imports Xunit
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports Comunes = ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports Parámetros = ZenriTor.Core.Database.Parámetros
Imports MySqlConexión = ZenriTor.Core.Database.MySqlConexión

''' <summary>
''' Reportes y consultas guardados (tablas reportes y consultas de la base sembrada por
''' sql/crear-base.sh, MariaDB en 127.0.0.1), por las clases de datos de la primera versión, con el
''' estado global que llenaría el arranque tras la licencia.
''' </summary>
Public Class ReportesTests


    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New MySqlConexión(Cadena)
        Valor("DELETE FROM reportes WHERE rep_nom LIKE 'PRUEBAREP007%'")
        Valor("DELETE FROM consultas WHERE con_nom LIKE 'PRUEBACON007%'")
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

    Private Shared Function NuevoReporte(Módulo As String, Nombre As String) As Comunes.Reportes.Registro
        Dim Reporte As New Comunes.Reportes.Registro With {.Módulo = Módulo, .Tipo = 1, .Nombre = Nombre, .Descripción = "Prueba",
            .Reporte = "<Reporte/>", .SQLPersonalizado = "SELECT 1"}
        Assert.Equal(1, Reporte.AddRecord())
        Return Reporte
    End Function

    <Fact>
    Public Sub ReportesSeListanPorSección()
        NuevoReporte(Constantes.MóduloBancos, "PRUEBAREP007B")
        NuevoReporte(Constantes.MóduloVentas, "PRUEBAREP007V")

        Dim Lista As New Comunes.Reportes.Colección
        Lista.FillRecords(False, New Parámetros With {.Where = "rep_mod='" & Constantes.MóduloBancos & "' AND rep_nom LIKE 'PRUEBAREP007%'"})

        Assert.Equal({"PRUEBAREP007B"}, Lista.Select(Function(r) r.Nombre).ToArray)
        Assert.Equal("", Lista(0).Reporte)
    End Sub

    <Fact>
    Public Sub ReporteModificaYBorraSoloElSuyo()
        Dim Uno = NuevoReporte(Constantes.MóduloBancos, "PRUEBAREP007A")
        NuevoReporte(Constantes.MóduloBancos, "PRUEBAREP007Z")

        Uno.Nombre = "PRUEBAREP007E"
        Assert.Equal(1, Uno.UpdateRecord())
        Uno.SQLPersonalizado = "SELECT 2"
        Assert.Equal(1, Uno.UpdateReport())
        Assert.Equal("SELECT 2", Valor("SELECT rep_sql_per FROM reportes WHERE rep_nom='PRUEBAREP007E'"))
        Assert.Equal("SELECT 1", Valor("SELECT rep_sql_per FROM reportes WHERE rep_nom='PRUEBAREP007Z'"))

        Assert.Equal(1, Uno.DeleteRecord())
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM reportes WHERE rep_nom LIKE 'PRUEBAREP007%'"))
    End Sub

    <Fact>
    Public Sub ConsultaSeGuardaModificaYListaPorSección()
        Dim Consulta As New Global.ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas.Registro With {.Módulo = Constantes.MóduloInventarios, .Tipo = 3, .Nombre = "PRUEBACON007",
            .Descripción = "Artículos", .UsarPaginación = False, .Consulta = "<Consulta/>"}
        Assert.Equal(1, Consulta.AddRecord())
        Assert.True(Consulta.Código > 0)

        Consulta.Nombre = "PRUEBACON007E"
        Assert.Equal(1, Consulta.UpdateRecord())
        Consulta.Consulta = "<Consulta2/>"
        Assert.Equal(1, Consulta.UpdateConsulta())

        Dim Lista As New Global.ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas.Colección
        Lista.FillRecords(True, New Parámetros With {.Where = "con_mod='" & Constantes.MóduloInventarios & "' AND con_nom LIKE 'PRUEBACON007%'"})
        Assert.Single(Lista)
        Assert.Equal("PRUEBACON007E", Lista(0).Nombre)
        Assert.Equal("<Consulta2/>", Lista(0).Consulta)
        Assert.False(Lista(0).UsarPaginación)

        Assert.Equal(1, Lista(0).DeleteRecord())
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM consultas WHERE con_nom LIKE 'PRUEBACON007%'"))
    End Sub

    ''' <summary>
    ''' Con el nombre y el texto de la consulta editados a la vez, UpdateRecord guarda el nombre y UpdateConsulta
    ''' el texto, en cualquier orden.
    ''' </summary>
    <Fact>
    Public Sub ConsultaGuardaNombreYTextoEditadosJuntos()
        Dim Consulta As New Global.ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas.Registro With {.Módulo = Constantes.MóduloInventarios, .Tipo = 3, .Nombre = "PRUEBACON007J",
            .Descripción = "Artículos", .UsarPaginación = False, .Consulta = "<Consulta/>"}
        Assert.Equal(1, Consulta.AddRecord())

        Consulta.Nombre = "PRUEBACON007J1"
        Consulta.Consulta = "<Consulta1/>"
        Assert.Equal(1, Consulta.UpdateRecord())
        Assert.Equal(1, Consulta.UpdateConsulta())
        Assert.Equal("<Consulta1/>", Valor("SELECT con_con FROM consultas WHERE con_cod=@p0", Consulta.Código))

        Consulta.Nombre = "PRUEBACON007J2"
        Consulta.Consulta = "<Consulta2/>"
        Assert.Equal(1, Consulta.UpdateConsulta())
        Assert.Equal(1, Consulta.UpdateRecord())
        Assert.Equal("PRUEBACON007J2", Valor("SELECT con_nom FROM consultas WHERE con_cod=@p0", Consulta.Código))
        Assert.Equal("<Consulta2/>", Valor("SELECT con_con FROM consultas WHERE con_cod=@p0", Consulta.Código))
    End Sub

    ''' <summary>
    ''' Una consulta se muestra (el Visualizador carga en su grilla los renglones de la sentencia que el
    ''' filtro devolvió, como lo hace al cambiar de página) y se exporta: el libro tiene los renglones de la grilla.
    ''' El filtro (CONFILTRO) y la ventana de exportación, que abre el libro con el programa del sistema, se
    ''' saltan: se llama a lo que cada uno ejecuta.
    ''' </summary>
    <Fact>
    Public Sub ConsultaSeMuestraEnLaGrillaYSeExportaConSusRenglones()
        Dim Consulta As New Global.ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas.Registro With {.Módulo = Constantes.MóduloBancos, .Tipo = 1, .Nombre = "PRUEBACON007V",
            .Descripción = "Rubros", .UsarPaginación = False,
            .Consulta = "<?xml version=""1.0"" encoding=""utf-8""?><CONSULTA Totales=""False""><Columnas>" &
                        "<COLUMNA Campo=""Código"" Título=""Código""/><COLUMNA Campo=""Nombre"" Título=""Nombre""/></Columnas></CONSULTA>"}
        Valor("DELETE FROM bancfgrub WHERE bcr_nom LIKE 'PRUEBACON007%'")
        Valor("INSERT INTO bancfgrub (bcr_cod, bcr_nom) VALUES ('R7A','PRUEBACON007 UNO'),('R7B','PRUEBACON007 DOS')")
        Dim Sentencia = "SELECT bcr_cod AS Código, bcr_nom AS Nombre FROM bancfgrub WHERE bcr_nom LIKE 'PRUEBACON007%' ORDER BY bcr_cod"
        Dim Esperados = 2L

        Using Ventana As New Global.ZenriTor.JALRINIX.Formularios.Consultas.Visualizador With {.objRegistro = Consulta}
            Dim Privado = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim Control = Function(Nombre As String) GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Visualizador).GetProperty(Nombre, Privado).GetValue(Ventana)
            Dim Filtro = CType(GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Visualizador).GetField("objFiltroReturn", Privado).GetValue(Ventana), FiltrosReturn)
            Filtro.ConsultaSql = Sentencia
            Ventana.CreateControl() ' la grilla enlaza sus renglones cuando tiene ventana (al mostrarse)
            GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Visualizador).GetMethod("InicializaEsquemaConsulta", Privado).Invoke(Ventana, Nothing)
            GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Visualizador).GetMethod("ctrPaginationControl_PáginaChanged", Privado).Invoke(Ventana, New Object() {Control("ctrPaginationControl"), 1, 0, ""})

            Dim Grilla = CType(Control("ctrConsultasGrid"), ZenriTor.Core.Forms.Controles.ConsultasGrid).GridDetalle
            Assert.Equal(Esperados, CLng(Grilla.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)))
            Assert.True(CType(Control("ctrExportar"), DevComponents.DotNetBar.ButtonX).Enabled)

            Dim Datos = CType(GetType(Global.ZenriTor.JALRINIX.Formularios.Utilerías.ExportarExcel).GetMethod("DatosDeLaGrilla", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, New Object() {Grilla}), DataTable)
            Dim Archivo = IO.Path.Combine(IO.Path.GetTempPath(), "PRUEBACON007V.xlsx")
            Dim Excel As New ZenriTor.Core.Office.Excel
            Excel.Exportar(ZenriTor.Core.Office.Excel.TipoExportaciónEnum.Datos, Datos, "Rubros", Archivo, False)

            Using Libro = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(Archivo, False)
                Dim Renglones = Libro.WorkbookPart.WorksheetParts.First.Worksheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Row).ToList
                Assert.Equal(Esperados + 1, CLng(Renglones.Count))
                Dim Textos = Renglones(1).Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Text).Select(Function(t) t.Text).ToList
                Assert.Equal({"R7A", "PRUEBACON007 UNO"}, Textos.ToArray)
                Assert.Equal({CStr(Grilla.Rows(0).Cells(0).Value), CStr(Grilla.Rows(0).Cells(1).Value)}, Textos.ToArray)
            End Using
        End Using
        Valor("DELETE FROM bancfgrub WHERE bcr_nom LIKE 'PRUEBACON007%'")
    End Sub

    ''' <summary>
    ''' Un reporte guardado (definición del motor y su SQL personalizado) se carga por su código, recibe los
    ''' renglones de su SQL y las variables de empresa, sucursal y usuario, y se genera a PDF
    ''' (IniciaReporte con AutoGenerarPDF: el camino que no abre el visor).
    ''' </summary>
    <Fact>
    Public Sub ReporteGuardadoSeGeneraConLosRenglonesDeSuSql()
        With VariablesGlobales.EstructuraGlobal
            .SucursalDeTrabajo = New Global.ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
            .UsuarioDeTrabajo = New Global.ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
            .EmpresaDeTrabajo = New Global.ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro
            .EmpresaDeTrabajo.FillRecord()
        End With
        NuevoReporte(Constantes.MóduloVentas, "PRUEBAREP007X")
        Dim Reporte As New Comunes.Reportes.Registro With {.Módulo = Constantes.MóduloVentas, .Tipo = 99, .Nombre = "PRUEBAREP007R",
            .Descripción = "Reportes de prueba", .Reporte = New Stimulsoft.Report.StiReport().SaveToString,
            .SQLPersonalizado = "SELECT rep_nom FROM reportes WHERE rep_nom LIKE 'PRUEBAREP007%' ORDER BY rep_nom"}
        Assert.Equal(1, Reporte.AddRecord())

        ' CreateReportData carga los tipos de las propiedades de la empresa por el nombre del ensamblado,
        ' relativo a la carpeta de trabajo (la del programa).
        Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(Constantes).Assembly.Location)
        Dim Archivo As String = IO.Path.Combine(IO.Path.GetTempPath, "PRUEBAREP007.pdf")
        IO.File.Delete(Archivo)
        Assert.True(Global.ZenriTor.JALRINIX.Módulos.Reportes.IniciaReporte(Reporte.Código, AutoGenerarPDF:=True, ArchivoPDF:=Archivo))

        Dim Texto As String = IO.File.ReadAllText(Archivo, Text.Encoding.GetEncoding(28591))
        Assert.Contains("(" & Global.ZenriTor.Core.Aplicación.Ensamblado.Marca & " \(2\)) Tj", Texto)
        Assert.Contains("(PRUEBAREP007R) Tj", Texto)
        Assert.Contains("(PRUEBAREP007X) Tj", Texto)
    End Sub

    ' --- Reportes: el camino del usuario, ventana por ventana ---

    ' Corre Acción atendiendo las ventanas que se abren: cada tipo de Pasos recibe su paso (una vez por ventana);
    ' cualquier otra ventana modal (avisos) se anota en Avisos y se cierra. Lo que falle en un paso se relanza.
    Friend Shared Sub ConVentanas(Acción As Action, Avisos As List(Of String), Pasos As Dictionary(Of Type, Action(Of Form)))
        Dim Atendidas As New HashSet(Of Form)
        Dim Falla As Exception = Nothing
        ' Mono no vuelve a disparar un reloj mientras su Tick corre: cada paso (que puede abrir otra ventana modal)
        ' corre con un reloj nuevo que atiende las ventanas que él abra.
        Dim Atender As EventHandler = Nothing
        Atender = Sub()
                      ' Sólo la última ventana abierta (la de arriba), una por tic: así cada modal termina antes que la de abajo.
                      Dim Ventana = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Visible)
                      If Ventana IsNot Nothing AndAlso Not Atendidas.Contains(Ventana) Then
                          If Pasos.ContainsKey(Ventana.GetType) Then
                              Atendidas.Add(Ventana)
                              Using Interno As New Timer With {.Interval = 200}
                                  AddHandler Interno.Tick, Atender
                                  Interno.Start()
                                  Try
                                      Pasos(Ventana.GetType)(Ventana)
                                  Catch ex As Exception
                                      If Falla Is Nothing Then Falla = ex
                                  End Try
                                  Interno.Stop()
                              End Using
                              If Not Ventana.IsDisposed AndAlso Ventana.Visible Then
                                  If TypeOf Ventana Is ZenriTor.Core.Forms.Templates.CatalogForm Then CType(CObj(Ventana), ZenriTor.Core.Forms.Templates.CatalogForm).Modificado = False
                                  Ventana.Close()
                                  If Not Ventana.IsDisposed AndAlso Ventana.Visible Then Ventana.Close() ' el visor: la primera sólo detiene la generación
                              End If
                          ElseIf Ventana.Modal Then
                              Atendidas.Add(Ventana)
                              Avisos.Add(Ventana.GetType.Name & ": " & String.Join(" | ", Textos(Ventana)))
                              Ventana.Close()
                          End If
                      End If
                  End Sub
        Using Reloj As New Timer With {.Interval = 200}
            AddHandler Reloj.Tick, Atender
            Reloj.Start()
            Acción()
        End Using
        If Falla IsNot Nothing Then Throw New Exception(Falla.Message, Falla)
    End Sub

    Private Shared Iterator Function Textos(Raíz As Control) As IEnumerable(Of String)
        For Each Hijo As Control In Raíz.Controls
            If Hijo.Text <> "" Then Yield Hijo.Text
            For Each Texto In Textos(Hijo)
                Yield Texto
            Next
        Next
    End Function

    Private Shared Function Control(Ventana As Form, Nombre As String) As Object
        Return Ventana.Controls.Find(Nombre, True).First()
    End Function

    ' Atiende la pantalla (y su trabajo de fondo) hasta que se cumpla la condición o pasen 10 s.
    Private Shared Sub Esperar(Condición As Func(Of Boolean))
        Dim Límite = Date.Now.AddSeconds(10)
        Do Until Condición() OrElse Date.Now > Límite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' El visor del motor de reportes: la tabla que muestra (primera columna de cada renglón).
    Friend Shared Function RenglonesDelVisor(Ventana As Form) As List(Of String)
        Dim Rejilla = CType(Control(Ventana, "panelView"), DataGridView)
        ' El visor genera el reporte en otro hilo: se espera a que termine (oculta su avance).
        Esperar(Function() Not CType(Control(Ventana, "ctrCompilandoProgress"), Control).Visible)
        Return Rejilla.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList
    End Function

    Friend Shared Sub EstadoDelArranque()
        With VariablesGlobales.EstructuraGlobal
            .SucursalDeTrabajo = New Global.ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Registro With {.Código = "01"}
            .UsuarioDeTrabajo = New Global.ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios.Registro With {.Código = "ADMIN", .Parámetros = ""}
            .EmpresaDeTrabajo = New Global.ZenriTor.JALRINIX.Database.Módulos.Generales.Empresa.Registro
            .EmpresaDeTrabajo.FillRecord()
            .CadenaDeSeguridad = "zenritor"
            .Licencia = New Licencia.DatosLicencia
        End With
        ZenriTor.Core.Aplicación.Ensamblado.RootNameSpace = "ZenriTor.JALRINIX"
        If VariablesGlobales.Aplicaciones.Count = 0 Then Aplicaciones.FillAplicaciones()
        ' CreateReportData carga tipos por el nombre del ensamblado, relativo a la carpeta del programa.
        Environment.CurrentDirectory = IO.Path.GetDirectoryName(GetType(Constantes).Assembly.Location)
    End Sub

    ''' <summary>
    ''' Un reporte nuevo de Punto de venta (F2 Agregar de su lista, PVTAREP: CrearReporte → REPCONFIG, que no acepta el
    ''' nombre "N/A", → Diseñador),
    ''' con su SQL escrito en la captura de SQL personalizado (NPSQLPERSONALIADO, que abre el asistente), se
    ''' guarda; la lista de la sección (PVTAREP) lo muestra; al generarlo, el filtro de SQL personalizado
    ''' (REPFILTRO, tipo 99) pide el rango de fechas y el visor muestra sólo los renglones del rango.
    ''' </summary>
    <Fact>
    Public Sub ReporteConSuSqlSeAgregaSeEligeSeFiltraPorFechasYSeMuestra()
        EstadoDelArranque()
        Valor("DELETE FROM pvtaefe WHERE pvefe_caj='T7REP'")
        Valor("INSERT INTO pvtaefe (pvefe_suc,pvefe_caj,pvefe_tip,pvefe_fch,pvefe_com,pvefe_tot) VALUES ('01','T7REP',1,'2024-05-05 10:00:00','ENTRADA 2024',100),('01','T7REP',1,'2024-12-31 18:00:00','ENTRADA DEL ULTIMO DIA',70),('01','T7REP',1,@p0,'ENTRADA RECIENTE',50)", Date.Now.AddDays(-10))
        Dim Sql = "SELECT pvefe_com AS Comentario, pvefe_tot AS Total FROM pvtaefe WHERE pvefe_caj='T7REP' AND pvefe_fch BETWEEN '{FECHA_INICIAL}' AND '{FECHA_FINAL}' ORDER BY pvefe_fch"
        Dim Avisos As New List(Of String), OperacionesDelAsistente As Integer = -1, Vistos As New List(Of List(Of String)), RechazaNA As Boolean = False
        Dim Pasos As New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Reportes.Configurar), Sub(V)
                Esperar(Function() CType(Control(V, "ctrNombre"), Control).Enabled)
                CType(Control(V, "ctrDescripción"), Control).Text = "Entradas de efectivo"
                Dim Tipo = CType(Control(V, "ctrTipo"), ComboBox)
                Tipo.SelectedItem = Tipo.Items.Cast(Of Object).Single(Function(i) i.Text = "PERSONALIZABLE")
                CType(Control(V, "ctrNombre"), Control).Text = "N/A"
                RechazaNA = Not CType(Control(V, "ctrGuardar"), Control).Enabled
                CType(Control(V, "ctrNombre"), Control).Text = "PRUEBAREP007P"
                CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() Not V.Visible)
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Reportes.Diseñador), Sub(V)
                ' Al mostrarse abrió la captura de su SQL (paso siguiente), ya cerrada.
                CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() Not V.Visible)
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Especiales.Comentarios), Sub(V)
                CType(Control(V, "ctrGetSQL"), DevComponents.DotNetBar.ButtonX).PerformClick() ' el asistente (paso siguiente)
                CType(Control(V, "ctrComentarios"), Control).Focus()
                CType(Control(V, "ctrComentarios"), Control).Text = Sql
                CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Reportes.AsistenteSql), Sub(V)
                Dim Listado = CType(Control(V, "ctrListado"), DevComponents.AdvTree.AdvTree)
                Esperar(Function() Listado.Nodes.Count > 0)
                OperacionesDelAsistente = Listado.Nodes.Count
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Filtros.Personalizados.SQLPersonalizado), Sub(V)
                CType(Control(V, "ctrDelFecha"), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 1, 1)
                CType(Control(V, "ctrAlFecha"), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 12, 31)
                CType(Control(V, "ctrAceptar"), DevComponents.DotNetBar.ButtonX).PerformClick()
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Reportes.Visualizador), Sub(V) Vistos.Add(RenglonesDelVisor(V))}}

        ' Agregado (F2) y luego elegido en la lista de su sección y generado.
        Dim EnLista As New List(Of String)
        Pasos(GetType(Global.ZenriTor.JALRINIX.Formularios.Reportes.Seleccionar)) = Sub(V)
            Dim Listado = CType(Control(V, "ctrListado"), DevComponents.AdvTree.AdvTree)
            Dim Agregar = CType(Campo(V, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem)
            Esperar(Function() Agregar.Enabled)
            Agregar.PerformClick()
            EnLista.AddRange(Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).Select(Function(n) n.Text))
            Listado.SelectedNode = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).First(Function(n) n.Text = "PRUEBAREP007P")
            CType(Control(V, "ctrAceptar"), DevComponents.DotNetBar.ButtonX).PerformClick()
            Esperar(Function() Vistos.Count > 0)
        End Sub
        ConVentanas(Sub() Aplicaciones.EjecutaAplicación("PVTAREP"), Avisos, Pasos)
        Valor("DELETE FROM pvtaefe WHERE pvefe_caj='T7REP'")
        Assert.True(OperacionesDelAsistente > 0, String.Join(vbLf, Avisos))
        Assert.True(RechazaNA)
        Assert.Equal(Sql, Valor("SELECT rep_sql_per FROM reportes WHERE rep_nom='PRUEBAREP007P' AND rep_tip=99 AND rep_mod=@p0", Constantes.MóduloPuntoDeVenta))
        Assert.True(EnLista.Contains("PRUEBAREP007P"), String.Join(vbLf, Avisos) & vbLf & String.Join(",", EnLista))
        Assert.Equal({"ENTRADA 2024", "ENTRADA DEL ULTIMO DIA"}, Vistos.Single().ToArray)
        Assert.Empty(Avisos)
    End Sub

    ''' <summary>
    ''' Un reporte de efectivo de Punto de venta (tipo Efectivo) se genera tras su filtro de sección, el rango de fechas
    ''' (REPFILTRO → RangoFechas): la consulta del efectivo de la sucursal de trabajo en el rango llega al visor.
    ''' </summary>
    <Fact>
    Public Sub ReporteDeEfectivoSeFiltraConElRangoDeFechas()
        EstadoDelArranque()
        Valor("DELETE FROM pvtaefe WHERE pvefe_caj='T7REF'")
        Valor("INSERT INTO pvtaefe (pvefe_suc,pvefe_caj,pvefe_tip,pvefe_fch,pvefe_com,pvefe_tot) VALUES ('01','T7REF',1,'2024-12-31 18:00:00','DENTRO',10),('01','T7REF',1,'2025-01-01 09:00:00','FUERA',20),('02','T7REF',1,'2024-06-01 09:00:00','OTRA SUCURSAL',30)")
        Dim Reporte As New Comunes.Reportes.Registro With {.Módulo = Constantes.MóduloPuntoDeVenta, .Tipo = 1, .Nombre = "PRUEBAREP007F",
            .Descripción = "Efectivo", .Reporte = New Stimulsoft.Report.StiReport().SaveToString}
        Assert.Equal(1, Reporte.AddRecord())
        Dim Avisos As New List(Of String), Vistos As New List(Of List(Of String)), Filtro As Form = Nothing
        ConVentanas(Sub() Global.ZenriTor.JALRINIX.Módulos.Reportes.IniciaReporte(Reporte.Código), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.ZenriTor.JALRINIX.Filtros.Comunes.RangoFechas), Sub(V)
                Filtro = V
                CType(Control(V, "ctrDelFecha"), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 1, 1)
                CType(Control(V, "ctrAlFecha"), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 12, 31)
                CType(Control(V, "ctrAceptar"), DevComponents.DotNetBar.ButtonX).PerformClick()
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Reportes.Visualizador), Sub(V)
                Dim Rejilla = CType(Control(V, "panelView"), DataGridView)
                Esperar(Function() Not CType(Control(V, "ctrCompilandoProgress"), Control).Visible)
                Vistos.Add(Rejilla.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso CStr(r.Cells("Efectivo_Caja").Value) = "T7REF").Select(Function(r) CStr(r.Cells("Efectivo_Comentario").Value)).ToList)
            End Sub}})
        Valor("DELETE FROM pvtaefe WHERE pvefe_caj='T7REF'")
        Assert.NotNull(Filtro)
        Assert.Empty(Avisos)
        Assert.Equal({"DENTRO"}, Vistos.Single().ToArray)
    End Sub

    ''' <summary>
    ''' El SQL personalizado que el servidor rechaza no genera reporte: tras el filtro, el error se avisa y el visor no se abre.
    ''' </summary>
    <Fact>
    Public Sub ReporteConSqlQueElServidorRechazaAvisaYNoSeMuestra()
        EstadoDelArranque()
        Dim Reporte As New Comunes.Reportes.Registro With {.Módulo = Constantes.MóduloPuntoDeVenta, .Tipo = 99, .Nombre = "PRUEBAREP007M",
            .Descripción = "Mal escrito", .Reporte = New Stimulsoft.Report.StiReport().SaveToString,
            .SQLPersonalizado = "SELEC pvefe_com FROM pvtaefe WHERE pvefe_fch BETWEEN '{FECHA_INICIAL}' AND '{FECHA_FINAL}'"}
        Assert.Equal(1, Reporte.AddRecord())
        Dim Avisos As New List(Of String), Visor As Boolean = False, Generado As Boolean = True
        ConVentanas(Sub() Generado = Global.ZenriTor.JALRINIX.Módulos.Reportes.IniciaReporte(Reporte.Código), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.ZenriTor.JALRINIX.Filtros.Personalizados.SQLPersonalizado), Sub(V) CType(Control(V, "ctrAceptar"), DevComponents.DotNetBar.ButtonX).PerformClick()},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Reportes.Visualizador), Sub(V) Visor = True}})
        Assert.False(Generado)
        Assert.False(Visor)
        Assert.True(Avisos.Count = 1 AndAlso Avisos(0).Contains("1064"), String.Join(vbLf, Avisos)) ' error de sintaxis del servidor
    End Sub

    ' --- Reportes: la consulta, del configurador a Excel ---

    ''' <summary>
    ''' Una consulta de movimientos de Compras se agrega desde la lista de su sección (COMCON, F2 Agregar: CONCONFIG, y
    ''' el diseñador, donde se elige su columna), se abre desde esa lista, su filtro (CONFILTRO: rango de fechas) da los
    ''' renglones de la grilla (todos en una página) y la exportación escribe un libro con esos renglones.
    ''' </summary>
    <Fact>
    Public Sub ConsultaSeConfiguraSeFiltraPorFechasYSeExportaAExcel()
        EstadoDelArranque()
        Valor("DELETE FROM comdoc WHERE cdoc_pro='C7CON'; DELETE FROM compro WHERE cpro_cod='C7CON'")
        Valor("INSERT INTO compro (cpro_cod,cpro_nom_fis) VALUES ('C7CON','PROVEEDOR DE LA CONSULTA');" &
              "INSERT INTO comdoc (cdoc_suc,cdoc_tip,cdoc_fol,cdoc_pro,cdoc_fch,cdoc_sta) VALUES ('01',2,'C7CON1','C7CON','2024-05-05','A'),('01',2,'C7CON3','C7CON','2024-06-06','A'),('01',2,'C7CON2','C7CON','2025-01-02','A')")
        Dim Libro = IO.Path.Combine(IO.Path.GetTempPath(), "Excel.Application.xlsx") ' ExportarExcel: hoja "Excel.Application", a la carpeta temporal
        IO.File.Delete(Libro)
        Dim Avisos As New List(Of String), EnGrilla As New List(Of String), Títulos As New List(Of String), Filtros As Integer = 0
        Dim Pasos As New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Configurar), Sub(V)
                Esperar(Function() CType(Control(V, "ctrNombre"), Control).Enabled)
                CType(Control(V, "ctrNombre"), Control).Text = "PRUEBACON007M"
                CType(Control(V, "ctrDescripción"), Control).Text = "Movimientos de compras"
                Dim Tipo = CType(Control(V, "ctrTipo"), ComboBox)
                Tipo.SelectedItem = Tipo.Items.Cast(Of Object).Single(Function(i) i.Text = "MOVIMIENTOS")
                CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() V.DialogResult <> DialogResult.None)
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Diseñador), Sub(V)
                ' Se elige la columna del folio (doble clic en las disponibles) y se guarda.
                Dim Editor = Control(V, "ctrConsultasGridEditor")
                Dim Nodo = CType(Control(V, "ctrListadoDisponibles"), DevComponents.AdvTree.AdvTree).Nodes.Cast(Of DevComponents.AdvTree.Node).First(Function(n) n.Text = "Documento_Folio")
                Editor.GetType.GetMethod("ctrListadoDisponibles_NodeDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Editor,
                    New Object() {Nothing, New DevComponents.AdvTree.TreeNodeMouseEventArgs(Nodo, MouseButtons.Left, 2, 0, 0, 0)})
                CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() V.DialogResult <> DialogResult.None)
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Seleccionar), Sub(V)
                Dim Listado = CType(Control(V, "ctrListado"), DevComponents.AdvTree.AdvTree)
                Dim Agregar = CType(Campo(V, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem)
                Esperar(Function() Agregar.Enabled)
                Agregar.PerformClick()
                Listado.SelectedNode = Listado.Nodes.Cast(Of DevComponents.AdvTree.Node).First(Function(n) n.Text = "PRUEBACON007M")
                CType(Control(V, "ctrAceptar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() IO.File.Exists(Libro) AndAlso Filtros > 1)
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Filtros.Compras.Movimientos), Sub(V)
                Filtros += 1
                If Filtros > 1 Then ' al cerrar el visor vuelve a pedir el filtro: se cancela y se cierra
                    CType(Control(V, "ctrCancelar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                    Exit Sub
                End If
                CType(Control(V, "ctrDelFecha"), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 1, 1)
                CType(Control(V, "ctrAlFecha"), DevComponents.Editors.DateTimeAdv.DateTimeInput).Value = New Date(2024, 12, 31)
                CType(Control(V, "ctrAceptar"), DevComponents.DotNetBar.ButtonX).PerformClick()
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Visualizador), Sub(V)
                Dim Grilla = CType(Control(V, "ctrConsultasGrid"), ZenriTor.Core.Forms.Controles.ConsultasGrid).GridDetalle
                Esperar(Function() CType(Control(V, "ctrExportar"), Control).Enabled)
                Títulos.AddRange(Grilla.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
                EnGrilla.AddRange(Grilla.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                CType(Control(V, "ctrExportar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                V.Close() ' al cerrar vuelve a pedir el filtro (paso del filtro: se cancela)
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Utilerías.ExportarExcel), Sub(V) Esperar(Function() Not V.Visible)}}

        ConVentanas(Sub() Aplicaciones.EjecutaAplicación("COMCON"), Avisos, Pasos)
        Valor("DELETE FROM comdoc WHERE cdoc_pro='C7CON'; DELETE FROM compro WHERE cpro_cod='C7CON'")
        Assert.True(Avisos.Count = 0, String.Join(vbLf, Avisos))
        Assert.Contains("Documento_Folio", CStr(Valor("SELECT con_con FROM consultas WHERE con_nom='PRUEBACON007M' AND con_mod=@p0", Constantes.MóduloCompras)))
        Assert.Equal({"Documento_Folio"}, Títulos.ToArray)
        Assert.Equal({"C7CON1", "C7CON3"}, EnGrilla.Where(Function(f) f.StartsWith("C7CON")).ToArray)
        Using Archivo = DocumentFormat.OpenXml.Packaging.SpreadsheetDocument.Open(Libro, False)
            Dim Renglones = Archivo.WorkbookPart.WorksheetParts.First.Worksheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Row).
                Select(Function(r) r.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Text).First.Text).ToList
            Assert.Equal({"Documento_Folio"}.Concat(EnGrilla).ToArray, Renglones.ToArray)
        End Using
    End Sub

    ''' <summary>
    ''' Una consulta de giros de Ventas (VENCON, F2 Agregar: CONCONFIG) con la paginación encendida se guarda paginada.
    ''' </summary>
    <Fact>
    Public Sub ConsultaDeVentasGuardaSuPaginación()
        EstadoDelArranque()
        Dim Avisos As New List(Of String), Paginación As Boolean = False
        Dim Pasos As New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Configurar), Sub(V)
                Esperar(Function() CType(Control(V, "ctrNombre"), Control).Enabled)
                CType(Control(V, "ctrNombre"), Control).Text = "PRUEBACON007P"
                Dim Tipo = CType(Control(V, "ctrTipo"), ComboBox)
                Tipo.SelectedItem = Tipo.Items.Cast(Of Object).Single(Function(i) i.Text = "GIROS")
                Dim Paginar = CType(Control(V, "ctrUsarPaginación"), DevComponents.DotNetBar.Controls.SwitchButton)
                Paginar.Value = True
                Paginación = Paginar.Value
                CType(Control(V, "ctrGuardar"), DevComponents.DotNetBar.ButtonX).PerformClick()
                Esperar(Function() V.DialogResult <> DialogResult.None)
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Diseñador), Sub(V)
            End Sub},
            {GetType(Global.ZenriTor.JALRINIX.Formularios.Consultas.Seleccionar), Sub(V)
                Dim Agregar = CType(Campo(V, "ctrToolItemNew"), DevComponents.DotNetBar.ButtonItem)
                Esperar(Function() Agregar.Enabled)
                Agregar.PerformClick()
            End Sub}}
        ConVentanas(Sub() Aplicaciones.EjecutaAplicación("VENCON"), Avisos, Pasos)
        Assert.True(Avisos.Count = 0, String.Join(vbLf, Avisos))
        Assert.True(Paginación)
        Assert.True(CBool(Valor("SELECT con_use_pag FROM consultas WHERE con_nom='PRUEBACON007P' AND con_mod=@p0", Constantes.MóduloVentas)))
    End Sub

End Class
