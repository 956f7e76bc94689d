Imports Stimulsoft.Report
Imports System.Drawing.Printing

Imports ZenriTor.Core.Logotipo
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Parámetros

Namespace Módulos
  ''' <summary>
  ''' Entry points for showing, exporting and designing Stimulsoft reports, plus the code that fills
  ''' each report with data. IniciaReporte shows or exports a report, CrearReporte and
  ''' ModificaReporte open the designer, and all of them call CreateReportData before the report is
  ''' rendered or edited. That call loads variables, custom functions and data sources into the
  ''' StiReport. The constants it uses as names come from the Partial part of this module in
  ''' Reportes.Textos.vb.
  ''' </summary>
  Public Module Reportes
#Region "Iniciar reporte"
    ''' <summary>
    ''' Runs a report record along one of three paths. With AutoGenerarPDF it loads data from
    ''' SentenciaSql as given and writes a PDF to ArchivoPDF without showing any dialog. Without it,
    ''' SentenciaSql (if any) or the REPFILTRO filter dialog supplies the query. A dashboard is then
    ''' handed back through the ByRef arguments, and any other report opens in the modal viewer. It
    ''' returns True once the PDF is exported, the dashboard is prepared or the viewer is closed,
    ''' and False on every failure or cancel.
    ''' </summary>
    Public Function IniciaReporte(ByVal Reporte As Database.Módulos.Comunes.Reportes.Registro, Optional ByVal Parámetros As String = "",
                                  Optional ByVal ParentForm As System.Windows.Forms.IWin32Window = Nothing,
                                  Optional ByVal SentenciaSql As String = "",
                                  Optional ByVal AutoGenerarPDF As Boolean = False, Optional ByVal ArchivoPDF As String = "",
                                  Optional ByVal ObjetoVariables As Object = Nothing,
                                  Optional ByRef StiReport As StiReport = Nothing, Optional ByRef Filtros As FiltrosReturn = Nothing) As Boolean
      ' Resultado stays False on every early return below and becomes True only after the viewer
      ' has been shown.
      Dim Resultado As Boolean = False
      ' The wait cursor is set on the owner form only when one is given, and every exit path below
      ' puts Cursors.Default back.
      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.WaitCursor

      ' A caller may omit Filtros. An empty FiltrosReturn is created so that the later reads of
      ' IncluirNúmerosDeSerie and Parámetros.Valores do not dereference Nothing.
      If Filtros Is Nothing Then Filtros = New FiltrosReturn()

      Dim StiReporte As New StiReport
      ' The saved layout is a serialized Stimulsoft report in Reporte.Reporte. When it is empty
      ' the StiReport stays blank, but it still receives data and variables.
      If Reporte.Reporte <> "" Then StiReporte.LoadFromString(Reporte.Reporte)

      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.WaitCursor

      If AutoGenerarPDF Then
        ' The PDF path passes SentenciaSql straight through: it is not wrapped by
        ' GetSentenciaSelect, and no filter dates, ConsultaInicial or ObjetoFiltros are given. A
        ' custom report (tipo 99) therefore gets the default twelve-month date range, and its
        ' {CONDICION_…} markers are not replaced.
        If Not CreateReportData(StiReporte, Reporte, ParentForm, SentenciaSql, TipoCargaDatosReportesEnum.Ejecución, ObjetoVariables, , , , , Filtros.IncluirNúmerosDeSerie) Then
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          Return Resultado
        End If

        ' PDF image settings: images are compressed as JPEG at quality 100 with ImageResolution
        ' 500, which trades file size for sharp logos and barcodes.
        Dim PdfExportSettings As New Stimulsoft.Report.Export.StiPdfExportSettings
        PdfExportSettings.ImageResolution = 500
        PdfExportSettings.ImageQuality = 100
        PdfExportSettings.ImageCompressionMethod = Stimulsoft.Report.Export.StiPdfImageCompressionMethod.Jpeg

        ' Render(False) builds the pages without showing Stimulsoft's progress window, which suits
        ' the silent export. The watermark code further down is never reached on this path.
        StiReporte.Render(False)
        ' The rendered document is written to the path in ArchivoPDF, and True is returned right
        ' after, whether or not CreateReportData found any rows.
        StiReporte.ExportDocument(StiExportFormat.Pdf, ArchivoPDF, PdfExportSettings)

        If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
        Return True
      End If

      ' ResultFiltros starts as a copy of the caller's SQL, serial-number flag and parameter
      ' values. A caller that already has a query (SentenciaSql not empty) therefore skips the
      ' filter dialog and keeps its own parameter values.
      Dim ResultFiltros As New FiltrosReturn

      ResultFiltros.ConsultaSql = SentenciaSql
      ResultFiltros.IncluirNúmerosDeSerie = Filtros.IncluirNúmerosDeSerie
      ResultFiltros.Parámetros.Valores = Filtros.Parámetros.Valores

      ' The filter dialog runs only when no SQL was supplied. It receives the module, the report
      ' type and the custom SQL as references. Its returned FiltrosReturn replaces ResultFiltros
      ' entirely, so the values copied above are discarded in that case.
      If ResultFiltros.ConsultaSql = "" Then ResultFiltros = EjecutaAplicación(AplicacionesEnum.REPFILTRO, , ParentForm, , , New Referencias With {.Objeto = Reporte.Módulo, .ObjetoAdicional = Reporte.Tipo, .ObjetoAdicional2 = Reporte.SQLPersonalizado})

      ' An empty ConsultaSql after the dialog is treated as a cancel: the cursor is restored and
      ' False is returned without loading any data.
      If ResultFiltros.ConsultaSql = "" Then
        If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
        Return Resultado
      End If

      ' GetSentenciaSelect adds the WHERE, ORDER BY and limit from the filter's Parámetros for
      ' MySQL. The dialog's ConsultaInicial, starting label, dates and the whole FiltrosReturn go
      ' to CreateReportData for totals, label offsets and custom-SQL markers. A False result, such
      ' as a query error or no rows, stops here before the viewer opens.
      If Not CreateReportData(StiReporte, Reporte, ParentForm, GetSentenciaSelect(ResultFiltros.ConsultaSql, ResultFiltros.Parámetros), TipoCargaDatosReportesEnum.Ejecución, ObjetoVariables, ResultFiltros.ConsultaInicial, ResultFiltros.IniciarEnEtiqueta, ResultFiltros.FechaInicial, ResultFiltros.FechaFinal, ResultFiltros.IncluirNúmerosDeSerie, ResultFiltros) Then
        If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
        Return Resultado
      End If

      ' Demo licences get a diagonal text watermark on the first page only. It is set after the
      ' data is loaded, on both the dashboard and viewer paths.
      If EstructuraGlobal.Licencia.EsDemostrativo Then
        With StiReporte.Pages(0).Watermark
          .Angle = 45
          .Font = New Drawing.Font(Publicidad.Fuente1, 96)
          .Text = PublicidadReportesDemo
          .Enabled = True
        End With
      End If

      ' Dashboards are not shown here. The prepared report and the filter result are handed back
      ' through the ByRef arguments instead. The report is assigned only when the caller passed a
      ' non-Nothing StiReport, so a caller that needs it must pass an instance in.
      If Reporte.Módulo = MóduloDashboards Then
        If StiReport IsNot Nothing Then StiReport = StiReporte
        If Filtros IsNot Nothing Then Filtros = ResultFiltros
        If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
        Return True
      End If

      ' The viewer receives the report record and the free-form Parámetros string. The StiReport
      ' is attached after construction through the viewer control.
      Dim Visualizador As New Formularios.Reportes.Visualizador With {.objRegistro = Reporte, .Parámetros = Parámetros}

      Visualizador.ctrVisualizador.Report = StiReporte
      Visualizador.HelpId = 80150
      ' ShowDialog blocks until the user closes the viewer. The form is disposed right after, and
      ' the result is True whatever the user did inside.
      Visualizador.ShowDialog(ParentForm)
      Visualizador.Dispose()
      Resultado = True

      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
      Return Resultado
    End Function

    ''' <summary>
    ''' Looks up a report record by its numeric code and delegates to the record overload with every
    ''' other argument unchanged. A code with no matching row returns False silently. A database
    ''' error shows a message and returns False.
    ''' </summary>
    Public Function IniciaReporte(ByVal Código As Integer, Optional ByVal Parámetros As String = "",
                                  Optional ByVal ParentForm As System.Windows.Forms.IWin32Window = Nothing,
                                  Optional ByVal SentenciaSql As String = "",
                                  Optional ByVal AutoGenerarPDF As Boolean = False, Optional ByVal ArchivoPDF As String = "",
                                  Optional ByVal ObjetoVariables As Object = Nothing,
                                  Optional ByRef StiReport As StiReport = Nothing, Optional ByRef Filtros As FiltrosReturn = Nothing) As Boolean
      Dim Resultado As Boolean = False
      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.WaitCursor

      ' A fresh record is filled in place by FillRecord. A return of 0 rows is mapped to Nothing
      ' so that the check below can tell "not found" apart from a loaded record.
      Dim Reporte As New Database.Módulos.Comunes.Reportes.Registro
      Try
        ' Código is an Integer, so the WHERE clause is a plain numeric comparison: for Código = 15
        ' it reads "<código field>=15".
        If (Reporte.FillRecord(True, New Parámetros With {.Where = Database.Módulos.Comunes.Reportes.Propiedades.Código.Campo & "=" & Código})) = 0 Then Reporte = Nothing
      Catch myExcepción As MySql.Data.MySqlClient.MySqlException
        If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
        ShowErrorMessage(myExcepción, ParentForm)
        Return Resultado
      Catch Excepción As Exception
        If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
        ShowErrorMessage(Excepción, ParentForm)
        Return Resultado
      End Try

      ' The ByRef StiReport and Filtros are forwarded, so a dashboard's prepared report and filter
      ' result still reach this method's caller.
      If Reporte IsNot Nothing Then
        Resultado = IniciaReporte(Reporte, Parámetros, ParentForm,
                                  SentenciaSql, AutoGenerarPDF, ArchivoPDF, ObjetoVariables, StiReport, Filtros)
      Else
        Resultado = False
      End If

      ' The inner overload has already restored the cursor on each of its exits. This line covers
      ' the not-found branch, where no inner call was made.
      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
      Return Resultado
    End Function
#End Region

#Region "Crear/Modificar reporte"
    ''' <summary>
    ''' Creates a new report for a module. REPCONFIG runs in Agregar mode with the module as
    ''' reference. When it returns a record, that record goes straight into the designer with
    ''' ModificarGenerales = False, so the general-settings dialog is not shown a second time. The
    ''' result is the record the designer returns, or Nothing if the settings dialog was cancelled.
    ''' </summary>
    Public Function CrearReporte(ByVal Módulo As String, Optional ByVal ParentForm As System.Windows.Forms.IWin32Window = Nothing) As Database.Módulos.Comunes.Reportes.Registro
      CrearReporte = Nothing
      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.WaitCursor
      ' The function name doubles as the result variable. A cancelled settings dialog leaves it
      ' Nothing, which skips the designer below.
      CrearReporte = EjecutaAplicación(AplicacionesEnum.REPCONFIG, , ParentForm, DatabaseAcciónEnum.Agregar, , New Referencias With {.ObjetoAdicional = Módulo})

      If CrearReporte IsNot Nothing Then
        CrearReporte = ModificaReporte(CrearReporte, , ParentForm, , False)
      End If
      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default

      Return CrearReporte
    End Function
    ''' <summary>
    ''' Opens the report designer for a record. When ModificarGenerales is True, the settings dialog
    ''' (REPCONFIG, Modificar mode) runs first, and a Nothing result from it cancels the whole edit.
    ''' The designer then receives a StiReport built from the saved layout and loaded with
    ''' design-time sample data. The method returns the designer's objRegistro, or Nothing when the
    ''' settings dialog was cancelled.
    ''' </summary>
    Public Function ModificaReporte(ByVal Reporte As Database.Módulos.Comunes.Reportes.Registro, Optional ByVal Parámetros As String = "",
                                    Optional ByVal ParentForm As System.Windows.Forms.IWin32Window = Nothing,
                                    Optional ByVal ObjetoVariables As Object = Nothing,
                                    Optional ByVal ModificarGenerales As Boolean = True) As Database.Módulos.Comunes.Reportes.Registro

      ModificaReporte = Reporte

      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.WaitCursor

      If ModificaReporte IsNot Nothing Then
        ' The settings dialog may return a different record instance. ModificaReporte is replaced
        ' by it, so a Nothing here means cancel.
        If ModificarGenerales Then ModificaReporte = EjecutaAplicación(AplicacionesEnum.REPCONFIG, , ParentForm, DatabaseAcciónEnum.Modificar, , New Referencias With {.Objeto = ModificaReporte, .ObjetoAdicional = ModificaReporte.Módulo})
      End If
      If ModificaReporte IsNot Nothing Then
        ' The VB script language and Letter paper size are the defaults for a report that has no
        ' saved layout yet. Dashboards start from CreateNewDashboard instead of a page report.
        Dim StiReporte As New StiReport
        StiReporte.ScriptLanguage = StiReportLanguageType.VB
        ' The module check and the layout below read the Reporte argument, not the record returned
        ' by the settings dialog.
        If Reporte.Módulo = MóduloDashboards Then StiReporte = StiReport.CreateNewDashboard() Else StiReporte.Pages(0).PaperSize = PaperKind.Letter

        ' The saved layout is loaded onto the object just prepared, so a stored report overrides
        ' the defaults set above.
        If Reporte.Reporte <> "" Then StiReporte.LoadFromString(Reporte.Reporte)

        ' Designer mode with an empty SentenciaSql makes CreateReportData remove stale data
        ' sources and load sample queries capped at 10 rows. IncluirSeries is True so that
        ' serial-number data shows at design time. The Boolean result is ignored, so the designer
        ' still opens after a data error.
        CreateReportData(StiReporte, Reporte, ParentForm, , TipoCargaDatosReportesEnum.Diseñador, ObjetoVariables, , , , , True)

        ' The cursor is set again because CreateReportData may have reset it to Default while
        ' showing an error.
        If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.WaitCursor
        Dim Diseñador As New Formularios.Reportes.Diseñador
        With Diseñador
          .Parámetros = Parámetros
          .objRegistro = Reporte
          .ctrDiseñador.Report = StiReporte
          .DatabaseAcción = DatabaseAcciónEnum.Modificar
          .NombreReferencia = Reporte.Nombre
          .HelpId = 80155
        End With

        Diseñador.ShowDialog(ParentForm)
        ' The designer may replace its objRegistro, for example when it saves. The result is
        ' therefore read back from the form before the form is disposed.
        ModificaReporte = Diseñador.objRegistro
        Diseñador.Dispose()

        StiReporte = Nothing
      End If
      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
      Return ModificaReporte
    End Function
#End Region

#Region "Crear data"
    ''' <summary>
    ''' Fills a StiReport in fixed order before it is rendered or designed. It clears the variables,
    ''' then adds the company, user and branch objects as variables, then the report's own fields
    ''' and dates. Next come accumulator variables (set to 0.0) that later code overwrites by name,
    ''' and the custom functions. Last it loads data through one of three branches: eight tables for
    ''' Gerenciales tipo 0, five related tables for Cooperativas, or one table for every other
    ''' report. Errors and empty results show a message and set the result to False, but the branch
    ''' keeps going and still registers whatever tables it has.
    ''' </summary>
    Public Function CreateReportData(ByRef StiReporte As StiReport,
                                     ByVal Reporte As Database.Módulos.Comunes.Reportes.Registro,
                                     Optional ByVal ParentForm As System.Windows.Forms.IWin32Window = Nothing,
                                     Optional ByVal SentenciaSql As String = "", Optional ByVal TipoCargaDatos As TipoCargaDatosReportesEnum = TipoCargaDatosReportesEnum.Diseñador, Optional ByVal ObjetoVariables As Object = Nothing,
                                     Optional ByVal ConsultaInicial As String = "", Optional ByVal IniciarEnEtiqueta As Integer = 1,
                                     Optional ByVal FechaInicial As String = "", Optional ByVal FechaFinal As String = "",
                                     Optional ByVal IncluirSeries As Boolean = False, Optional ByVal ObjetoFiltros As FiltrosReturn = Nothing) As Boolean
      ' Resultado starts True. Each failure below sets it to False and lets the rest of the method
      ' run, so the caller learns about a failure only through the return value.
      Dim Resultado As Boolean = True

      ' Cursor.Current changes the application-wide cursor, unlike the per-form cursor that the
      ' error paths reset.
      Cursor.Current = Cursors.WaitCursor
      '******************************
      'Limpiando variables
      '******************************
      StiReporte.Dictionary.Variables.Clear()

      '******************************
      'Variables globales
      '******************************
      CreateObjectReportData(StiReporte, New Database.Módulos.Generales.Empresa.Estructura, EstructuraGlobal.EmpresaDeTrabajo, Database.Módulos.Generales.Empresa.Nombre.Campo, IDVariables.Empresa)
      ' The user object goes through the same reflection walk as the company and branch.
      ' CreateObjectReportData leaves out the Contraseña and Confirmación properties of user
      ' records, so those never become report variables.
      CreateObjectReportData(StiReporte, New Database.Módulos.Generales.Usuarios.Estructura, EstructuraGlobal.UsuarioDeTrabajo, Database.Módulos.Generales.Usuarios.Usuario.Campo, IDVariables.Usuario)
      ' The first argument is only a template whose properties are listed. The values are read
      ' from the current working branch object, and each property becomes a variable named
      ' "Sucursal" followed by its property name.
      CreateObjectReportData(StiReporte, New Database.Módulos.Generales.Sucursales.Estructura, EstructuraGlobal.SucursalDeTrabajo, Database.Módulos.Generales.Sucursales.Propiedades.Nombre.Campo, IDVariables.Sucursal)

      ' The report record's Código, Nombre and Descripción go into the "Reporte" variable
      ' category, named after each property's Nombre, so layouts can print them in headers.
      StiReporte.Dictionary.Variables.Add(IDVariables.ReportesApp, Database.Módulos.Comunes.Reportes.Propiedades.Código.Nombre, Reporte.Código)
      StiReporte.Dictionary.Variables.Add(IDVariables.ReportesApp, Database.Módulos.Comunes.Reportes.Propiedades.Nombre.Nombre, Reporte.Nombre)
      StiReporte.Dictionary.Variables.Add(IDVariables.ReportesApp, Database.Módulos.Comunes.Reportes.Propiedades.Descripción.Nombre, Reporte.Descripción)

      ' The dates are stored exactly as received, which is the empty string when no filter was
      ' used. The twelve-month default that custom SQL applies further down changes only the local
      ' parameter, not these two variables.
      StiReporte.Dictionary.Variables.Add(IDVariables.ReportesApp, Database.Módulos.Comunes.Reportes.Propiedades.FechaInicial.Nombre, FechaInicial)
      StiReporte.Dictionary.Variables.Add(IDVariables.ReportesApp, Database.Módulos.Comunes.Reportes.Propiedades.FechaFinal.Nombre, FechaFinal)
      ' The serial-number flag is placed in the "Acumulados" category together with the running
      ' totals below.
      StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.IncluirNúmerosDeSerie.Nombre, IncluirSeries)

      ' Accumulator variables are created here, per module and report type, with value 0.0. The
      ' code after the data query sets them through Dictionary.Variables(name), so each one must
      ' already exist under the same Nombre. A type that gets none here also gets no totals later.
      With Reporte
        Select Case .Módulo
          Case MóduloBancos
            Select Case .Tipo
              Case 6
                ' Banking tipo 6, labelled "Estado de cuenta" below, gets two opening balances.
                ' They are filled from the Retiro and Deposito columns of ConsultaInicial after
                ' the main query.
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.SaldoAcumuladoInicial.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.SaldoAcumuladoAnterior.Nombre, 0.0)
            End Select
          Case MóduloInventarios
            Select Case .Tipo
              Case 6
                ' Inventory tipo 6 gets previous and current sums of entries and exits, plus two
                ' initial values that no later code here assigns, so those two remain 0.0.
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.EntradaInicial.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.SalidaInicial.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.EntradaAnterior.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.SalidaAnterior.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.EntradaActual.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.SalidaActual.Nombre, 0.0)
            End Select
          Case MóduloCompras
            Select Case .Tipo
              Case 5
                ' Purchases tipo 5 gets CapitalInicial and CapitalAnterior. They are later read
                ' from the SumaCapital and SumaInteres columns of ConsultaInicial.
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.CapitalInicial.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.CapitalAnterior.Nombre, 0.0)
            End Select
          Case MóduloVentas
            Select Case .Tipo
              Case 7
                ' Sales tipo 7 gets SaldoInicial and CapitalAnterior. These are the same variable
                ' names the purchases statement uses, but they are filled from different columns
                ' further down.
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.SaldoInicial.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Comunes.Reportes.Propiedades.CapitalAnterior.Nombre, 0.0)
            End Select
          ' Point-of-sale and management types 0 and 1 add no accumulator variables. Their Case
          ' arms are empty.
          Case MóduloPuntoDeVenta
            Select Case .Tipo
              Case 0

              Case 1

            End Select
          Case MóduloGerenciales
            Select Case .Tipo
              Case 0

              Case 1

            End Select
          Case MóduloCooperativas
            Select Case .Tipo
              Case 0
                ' Cooperative tipo 0 gets Captura and SaldoAnterior totals at 0.0. No later code
                ' in this method assigns them.
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Pescadores.Propiedades.Captura.Nombre, 0.0)
                StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Pescadores.Propiedades.SaldoAnterior.Nombre, 0.0)
            End Select

        End Select
        ' The trip totals (Pagar, Total, Compras, Ventas, Gastos, Anticipo, Abonos, PagoDirecto,
        ' Ajustes) are added to every report, whatever its module. Layouts can therefore reference
        ' them without the script failing on an unknown name.
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.Pagar.Nombre, 0.0)
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.Total.Nombre, 0.0)
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.Compras.Nombre, 0.0)
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.Ventas.Nombre, 0.0)
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.Gastos.Nombre, 0.0)
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.Anticipo.Nombre, 0.0)
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.Abonos.Nombre, 0.0)
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.PagoDirecto.Nombre, 0.0)
        StiReporte.Dictionary.Variables.Add(IDVriablesCooperativas.CooperativasApp, Database.Módulos.Cooperativas.Viajes.Propiedades.Ajustes.Nombre, 0.0)
      End With

      '******************************
      'Funciones
      '******************************
      StiFunctions.AddFunction(ZenriTor.Core.Aplicación.Ensamblado.Marca, "ProximoTimbre", "Regresa el siguiente timbre disponible", "",
                               GetType(Core.Funciones.Numéricas), GetType(String), "Timbre",
                               New System.Type() {GetType(Object), GetType(String), GetType(String), GetType(Integer)},
                               New String() {Database.Módulos.Generales.Series.Serie.Campo, Database.Módulos.Generales.Series.TablaActual.Campo,
                                             Database.Módulos.Generales.Series.Sucursal.Campo, Database.Módulos.Generales.Series.Año.Campo},
                               New String() {Database.Módulos.Generales.Series.Serie.Nombre, Database.Módulos.Generales.Series.TablaActual.Nombre,
                                             Database.Módulos.Generales.Documentos.Propiedades.Descripción.Nombre, Database.Módulos.Generales.Series.Año.Nombre})

      ' ProximoFolio is registered in the functions category named after the assembly brand. The
      ' report engine calls the method of that name on Series.Histórico.Registro with six
      ' arguments (branch, description, year, series, serial number, decimals) and receives a
      ' String. The Campo arrays are the argument names and the Nombre arrays their descriptions.
      StiFunctions.AddFunction(ZenriTor.Core.Aplicación.Ensamblado.Marca, IDFunciones.ProximoFolio, "Regresa el siguiente folio", "",
                               GetType(Database.Módulos.Inventarios.Series.Histórico.Registro), GetType(String), "Resultado",
                               New System.Type() {GetType(String), GetType(String), GetType(Integer), GetType(String), GetType(String), GetType(Integer)},
                               New String() {Database.Módulos.Generales.Sucursales.Propiedades.Nombre.Campo, Database.Módulos.Inventarios.Artículos.Propiedades.Descripción.Campo,
                                             Database.Módulos.Inventarios.Series.Año.Campo, Database.Módulos.Inventarios.Series.Serie.Campo, Database.Módulos.Inventarios.Series.NoSerie.Campo,
                                             Database.Módulos.Inventarios.Series.Decimales.Campo},
                               New String() {Database.Módulos.Generales.Sucursales.Propiedades.Nombre.Nombre, Database.Módulos.Inventarios.Artículos.Propiedades.Descripción.Nombre,
                                             Database.Módulos.Inventarios.Series.Año.Nombre, Database.Módulos.Inventarios.Series.Serie.Nombre, Database.Módulos.Inventarios.Series.NoSerie.Nombre,
                                             Database.Módulos.Inventarios.Series.Decimales.Nombre})

      ' SaldoCliente follows the same pattern. It is implemented on Ventas.Documentos.Registro,
      ' returns a Double, and takes the branch, year, series and the client's RFC.
      StiFunctions.AddFunction(ZenriTor.Core.Aplicación.Ensamblado.Marca, IDFunciones.SaldoCliente, "Saldo del cliente", "",
                               GetType(Database.Módulos.Ventas.Documentos.Registro), GetType(Double), "Resultado",
                               New System.Type() {GetType(String), GetType(Integer), GetType(String), GetType(String)},
                               New String() {Database.Módulos.Generales.Sucursales.Propiedades.Nombre.Campo, Database.Módulos.Inventarios.Series.Año.Campo,
                                             Database.Módulos.Inventarios.Series.Serie.Campo, Database.Módulos.Ventas.Clientes.Propiedades.RFC.Campo},
                               New String() {Database.Módulos.Generales.Sucursales.Propiedades.Nombre.Nombre, Database.Módulos.Inventarios.Series.Año.Nombre,
                                             Database.Módulos.Inventarios.Series.Serie.Nombre, Database.Módulos.Ventas.Clientes.Propiedades.RFC.Nombre})
#Region "Variables conexos"
      ' Management tipo 0 loads eight independent tables: bank, purchase, inventory and sales
      ' documents, plus accounts, suppliers, articles and clients. Each DataTable is named after
      ' an IDObjetosFront constant, and RegData later registers it under that name.
      If Reporte.Módulo = MóduloGerenciales AndAlso
         Reporte.Tipo = 0 Then
        '**************************
        'Documentos
        '**************************
        Dim DocumentosDeBanco As New DataTable(IDObjetosFront.DocumentosDeBanco)
        ' The table names must match the aliases listed in the cleanup loop below. Otherwise a
        ' redesign would keep the old data source next to the new one.
        Dim DocumentosDeCompras As New DataTable(IDObjetosFront.DocumentosDeCompras)
        Dim DocumentosDeInventario As New DataTable(IDObjetosFront.DocumentosDeInventarios)
        Dim DocumentosDeVentas As New DataTable(IDObjetosFront.DocumentosDeVentas)
        Dim Cuentas As New DataTable(IDObjetosFront.Cuentas)
        Dim Proveedores As New DataTable(IDObjetosFront.Proveedores)
        Dim Artículos As New DataTable(IDObjetosFront.Artículos)
        Dim Clientes As New DataTable(IDObjetosFront.Clientes)
        ' Each query string is filled by exactly one of the two branches below: sample queries in
        ' the designer, or folio-range queries at run time.
        Dim SentenciaSqlDataBanco As String = ""
        Dim SentenciaSqlDataCompras As String = ""
        Dim SentenciaSqlDataInventario As String = ""
        Dim SentenciaSqlDataVentas As String = ""
        Dim SentenciaSqlDataCuentas As String = ""
        Dim SentenciaSqlDataProveedores As String = ""
        Dim SentenciaSqlDataArtículos As String = ""
        Dim SentenciaSqlDataClientes As String = ""

        ' Design time with no SQL: earlier copies of this branch's data sources are removed from
        ' the dictionary, and sample queries limited to 10 rows each are built instead. Any other
        ' data source the user added in the designer is kept.
        If SentenciaSql = "" AndAlso TipoCargaDatos = TipoCargaDatosReportesEnum.Diseñador Then
          ' Indexes collects the positions of matching data sources in ascending order. indexo
          ' starts at -1 so that the first item gets position 0.
          Dim Indexes As New List(Of Integer)
          Dim indexo As Integer = -1
          For Each myData In StiReporte.Dictionary.DataSources
            indexo += 1
            ' The matched aliases are the brand name used by single-table reports, MasterDetail,
            ' and the eight table names of this branch.
            If myData.Alias = ZenriTor.Core.Aplicación.Ensamblado.Marca OrElse myData.Alias = IDMasterDetail OrElse
               myData.Alias = IDObjetosFront.DocumentosDeBanco OrElse
               myData.Alias = IDObjetosFront.DocumentosDeCompras OrElse
               myData.Alias = IDObjetosFront.DocumentosDeInventarios OrElse
               myData.Alias = IDObjetosFront.DocumentosDeVentas OrElse
               myData.Alias = IDObjetosFront.Cuentas OrElse
               myData.Alias = IDObjetosFront.Proveedores OrElse
               myData.Alias = IDObjetosFront.Artículos OrElse
               myData.Alias = IDObjetosFront.Clientes Then
              Indexes.Add(indexo)
            End If
          Next
          ' Each removal shifts the later items down by one, so the nth removal subtracts n from
          ' the recorded position. For example, positions 1, 3 and 4 become RemoveAt(1),
          ' RemoveAt(2), RemoveAt(2).
          indexo = 0
          For Each Index In Indexes
            StiReporte.Dictionary.DataSources.RemoveAt(Index - indexo)
            indexo += 1
          Next
          Dim Parámetros As New Parámetros

          'Bancos
          SentenciaSqlDataBanco = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Bancos.Documentos.Propiedades.FechaCaptura.Campo,
                                                                                                                                 .NúmeroRegistros = 10})

          'Compras
          SentenciaSqlDataCompras = Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Compras.Documentos.Propiedades.FechaFactura.Campo,
                                                                                                                                   .NúmeroRegistros = 10})

          'Inventarios
          SentenciaSqlDataInventario = Database.Módulos.Inventarios.Documentos.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Inventarios.Documentos.Propiedades.FechaCaptura.Campo,
                                                                                                                                       .NúmeroRegistros = 10})

          'Ventas
          SentenciaSqlDataVentas = Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Ventas.Documentos.Propiedades.FechaFactura.Campo,
                                                                                                                                 .NúmeroRegistros = 10}, True)

          'Cuentas
          SentenciaSqlDataCuentas = Database.Módulos.Bancos.Cuentas.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Bancos.Cuentas.Propiedades.Descripción.Campo,
                                                                                                                              .NúmeroRegistros = 10})

          'Proveedores
          SentenciaSqlDataProveedores = Database.Módulos.Compras.Proveedores.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Compras.Proveedores.Propiedades.RFC.Campo,
                                                                                                                                         .NúmeroRegistros = 10}, False)

          'Artículos
          SentenciaSqlDataArtículos = Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Inventarios.Artículos.Propiedades.Descripción.Campo,
                                                                                                                                       .GroupBy = Database.Módulos.Inventarios.Artículos.Propiedades.Descripción.Campo,
                                                                                                                                       .NúmeroRegistros = 10}, 1, False)

          'Clientes
          SentenciaSqlDataClientes = Database.Módulos.Ventas.Clientes.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Ventas.Clientes.Propiedades.Razón.Campo,
                                                                                                                                 .NúmeroRegistros = 10}, False)
        Else
          ' At run time SentenciaSql carries "initial folio,final folio", not a query. The two
          ' parts are pasted into each BETWEEN exactly as written. A value without a comma makes
          ' index (1) throw. For example, "100,250" yields "(<number> BETWEEN 100 AND 250)".
          Dim FolioInicial As String = SentenciaSql.Split(","c)(0)
          Dim FolioFinal As String = SentenciaSql.Split(","c)(1)
          ' In this branch ConsultaInicial carries a client or supplier code rather than SQL.
          ' SinProcesar means no such filter, and then every table below is limited only by folio,
          ' or not limited at all.
          Dim ClienteProveedor As String = ConsultaInicial
          Dim Parámetros As New Parámetros
          'Bancos
          Parámetros = New Parámetros
          ' Bank documents are matched by their Número folio. When a code was given, they must
          ' also have it as CtaBeneficiario, written as a double-quoted literal.
          Parámetros.Where = "(" & Database.Módulos.Bancos.Documentos.Propiedades.Número.Select & " BETWEEN " & FolioInicial & " AND " & FolioFinal & ")"
          If ClienteProveedor <> SinProcesar Then Parámetros.Where = Parámetros.Where & " AND " & Database.Módulos.Bancos.Documentos.Propiedades.CtaBeneficiario.Select & "=""" & ClienteProveedor & """"
          Parámetros.OrderBy = Database.Módulos.Bancos.Documentos.Propiedades.FechaCaptura.Campo

          SentenciaSqlDataBanco = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)

          'Compras
          Parámetros = New Parámetros
          ' Purchase documents use their Código as the folio and the code as Proveedor.
          Parámetros.Where = "(" & Database.Módulos.Compras.Documentos.Propiedades.Código.Select & " BETWEEN " & FolioInicial & " AND " & FolioFinal & ")"
          If ClienteProveedor <> SinProcesar Then Parámetros.Where = Parámetros.Where & " AND " & Database.Módulos.Compras.Documentos.Propiedades.Proveedor.Select & "=""" & ClienteProveedor & """"
          Parámetros.OrderBy = Database.Módulos.Compras.Documentos.Propiedades.FechaFactura.Campo

          SentenciaSqlDataCompras = Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)

          'Inventarios
          Parámetros = New Parámetros
          ' Inventory documents use Código as the folio, and the optional code is compared with
          ' their Sucursal field.
          Parámetros.Where = "(" & Database.Módulos.Inventarios.Documentos.Propiedades.Código.Select & " BETWEEN " & FolioInicial & " AND " & FolioFinal & ")"
          If ClienteProveedor <> SinProcesar Then Parámetros.Where = Parámetros.Where & " AND " & Database.Módulos.Inventarios.Documentos.Propiedades.Sucursal.Select & "=""" & ClienteProveedor & """"
          Parámetros.OrderBy = Database.Módulos.Inventarios.Documentos.Propiedades.Fecha.Campo

          SentenciaSqlDataInventario = Database.Módulos.Inventarios.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)

          'Ventas
          Parámetros = New Parámetros
          ' Sales documents also require Estatus to equal TodasActivasENum.Activa. Sales is also
          ' the only query here built with GetSentenciaSelectForReports(…, True).
          Parámetros.Where = "(" & Database.Módulos.Ventas.Documentos.Propiedades.Código.Select & " BETWEEN " & FolioInicial & " AND " & FolioFinal &
                             ") AND " & Database.Módulos.Ventas.Documentos.Propiedades.Estatus.Select & "=" & Database.Módulos.Ventas.Documentos.TodasActivasENum.Activa
          If ClienteProveedor <> SinProcesar Then Parámetros.Where = Parámetros.Where & " AND " & Database.Módulos.Ventas.Documentos.Propiedades.Cliente.Select & "=""" & ClienteProveedor & """"
          Parámetros.OrderBy = Database.Módulos.Ventas.Documentos.Propiedades.FechaFactura.Campo

          SentenciaSqlDataVentas = Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(Parámetros, True)

          'Cuentas
          Parámetros = New Parámetros
          ' Accounts, suppliers, articles and clients have no folio range. Without a code, each of
          ' these queries returns its whole table.
          If ClienteProveedor <> SinProcesar Then Parámetros.Where = Database.Módulos.Bancos.Cuentas.Propiedades.Código.Select & "=""" & ClienteProveedor & """"
          Parámetros.OrderBy = Database.Módulos.Bancos.Cuentas.Propiedades.Descripción.Campo

          SentenciaSqlDataCuentas = Database.Módulos.Bancos.Cuentas.Registro.GetSentenciaSelectForReports(Parámetros)

          'Proveedores
          Parámetros = New Parámetros
          If ClienteProveedor <> SinProcesar Then Parámetros.Where = Database.Módulos.Compras.Proveedores.Propiedades.Código.Select & "=""" & ClienteProveedor & """"
          Parámetros.OrderBy = Database.Módulos.Compras.Proveedores.Propiedades.RFC.Campo

          SentenciaSqlDataProveedores = Database.Módulos.Compras.Proveedores.Registro.GetSentenciaSelectForReports(Parámetros, False)

          'Artículos
          Parámetros = New Parámetros
          If ClienteProveedor <> SinProcesar Then Parámetros.Where = Database.Módulos.Inventarios.Artículos.Propiedades.Código.Select & "=""" & ClienteProveedor & """"
          Parámetros.OrderBy = Database.Módulos.Inventarios.Artículos.Propiedades.Descripción.Campo
          ' At run time articles are grouped by Código, whereas the design-time sample groups them
          ' by Descripción.
          Parámetros.GroupBy = Database.Módulos.Inventarios.Artículos.Propiedades.Código.Campo

          SentenciaSqlDataArtículos = Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(Parámetros, 1, False)

          'Clientes
          Parámetros = New Parámetros
          If ClienteProveedor <> SinProcesar Then Parámetros.Where = Database.Módulos.Ventas.Clientes.Propiedades.Código.Select & "=""" & ClienteProveedor & """"
          Parámetros.OrderBy = Database.Módulos.Ventas.Clientes.Propiedades.Razón.Campo

          SentenciaSqlDataClientes = Database.Módulos.Ventas.Clientes.Registro.GetSentenciaSelectForReports(Parámetros, False)

        End If

        ' The Filtro_Sucursal token is removed from the purchase and sales SQL before they run, so
        ' these two queries reach MySQL without it.
        SentenciaSqlDataCompras = SentenciaSqlDataCompras.Replace(Filtro_Sucursal, "")
        SentenciaSqlDataVentas = SentenciaSqlDataVentas.Replace(Filtro_Sucursal, "")

        Dim MyConexión As MySql.Data.MySqlClient.MySqlConnection
        Dim MyBancoDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyComprasDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyInventarioDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyVentasDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyCuentasDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyProveedoresDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyArtículosDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyClientesDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter

        ' A single connection object serves all eight adapters. Fill opens a closed connection and
        ' closes it again after each call, so no explicit Open is needed.
        MyConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        MyBancoDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataBanco, MyConexión)
        MyComprasDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataCompras, MyConexión)
        MyInventarioDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataInventario, MyConexión)
        MyVentasDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataVentas, MyConexión)
        MyCuentasDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataCuentas, MyConexión)
        MyProveedoresDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataProveedores, MyConexión)
        MyArtículosDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataArtículos, MyConexión)
        MyClientesDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataClientes, MyConexión)
        ' The tables fill in this order. An exception stops the remaining fills, so later tables
        ' stay empty but are still sorted and registered further down.
        Try
          MyBancoDataAdapter.Fill(DocumentosDeBanco)
          MyComprasDataAdapter.Fill(DocumentosDeCompras)
          MyInventarioDataAdapter.Fill(DocumentosDeInventario)
          MyVentasDataAdapter.Fill(DocumentosDeVentas)
          MyCuentasDataAdapter.Fill(Cuentas)
          MyProveedoresDataAdapter.Fill(Proveedores)
          MyArtículosDataAdapter.Fill(Artículos)
          MyClientesDataAdapter.Fill(Clientes)

          ' On success the adapters and the connection are disposed here. The two Catch blocks
          ' repeat the same disposal, because there is no Finally.
          If MyBancoDataAdapter IsNot Nothing Then MyBancoDataAdapter.Dispose()
          If MyComprasDataAdapter IsNot Nothing Then MyComprasDataAdapter.Dispose()
          If MyInventarioDataAdapter IsNot Nothing Then MyInventarioDataAdapter.Dispose()
          If MyVentasDataAdapter IsNot Nothing Then MyVentasDataAdapter.Dispose()
          If MyCuentasDataAdapter IsNot Nothing Then MyCuentasDataAdapter.Dispose()
          If MyProveedoresDataAdapter IsNot Nothing Then MyProveedoresDataAdapter.Dispose()
          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
          If MyClientesDataAdapter IsNot Nothing Then MyClientesDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
        Catch myExcepción As MySql.Data.MySqlClient.MySqlException
          If MyBancoDataAdapter IsNot Nothing Then MyBancoDataAdapter.Dispose()
          If MyComprasDataAdapter IsNot Nothing Then MyComprasDataAdapter.Dispose()
          If MyInventarioDataAdapter IsNot Nothing Then MyInventarioDataAdapter.Dispose()
          If MyVentasDataAdapter IsNot Nothing Then MyVentasDataAdapter.Dispose()
          If MyCuentasDataAdapter IsNot Nothing Then MyCuentasDataAdapter.Dispose()
          If MyProveedoresDataAdapter IsNot Nothing Then MyProveedoresDataAdapter.Dispose()
          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
          If MyClientesDataAdapter IsNot Nothing Then MyClientesDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          ShowErrorMessage(myExcepción, ParentForm)
          Resultado = False
        Catch Excepción As Exception
          If MyBancoDataAdapter IsNot Nothing Then MyBancoDataAdapter.Dispose()
          If MyComprasDataAdapter IsNot Nothing Then MyComprasDataAdapter.Dispose()
          If MyInventarioDataAdapter IsNot Nothing Then MyInventarioDataAdapter.Dispose()
          If MyVentasDataAdapter IsNot Nothing Then MyVentasDataAdapter.Dispose()
          If MyCuentasDataAdapter IsNot Nothing Then MyCuentasDataAdapter.Dispose()
          If MyProveedoresDataAdapter IsNot Nothing Then MyProveedoresDataAdapter.Dispose()
          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
          If MyClientesDataAdapter IsNot Nothing Then MyClientesDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          ShowErrorMessage(Excepción, ParentForm)
          Resultado = False
        End Try

        ' At run time the empty check looks only at sales and bank documents. If both are empty,
        ' the "no records" notice is shown and the result is False, even when purchase or
        ' inventory documents were found.
        If TipoCargaDatos = TipoCargaDatosReportesEnum.Ejecución AndAlso
           DocumentosDeVentas.Rows.Count = 0 AndAlso DocumentosDeBanco.Rows.Count = 0 Then
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          Mensajes.Show(MensajesSinRegistros, ParentForm, MensajeSinRegistros)
          Resultado = False
        End If

        '******************************
        'Documentos
        '******************************
        Dim Indice As Integer = 0
        ' Each table's columns are re-ordered alphabetically by name, using SetOrdinal with
        ' increasing positions, so the designer's dictionary lists them sorted. For example,
        ' Total, Código, Fecha becomes Código, Fecha, Total. The same block repeats for each
        ' table.
        Dim ListaColumnas As New List(Of String)
        For Each myColumn As DataColumn In DocumentosDeBanco.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ' List.Sort uses the default comparer for strings, which is culture-sensitive, so accented
        ' names sort the way the current culture orders them.
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          DocumentosDeBanco.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In DocumentosDeCompras.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          DocumentosDeCompras.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In DocumentosDeInventario.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          DocumentosDeInventario.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In DocumentosDeVentas.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          DocumentosDeVentas.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In Cuentas.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          Cuentas.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In Proveedores.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          Proveedores.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In Artículos.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          Artículos.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In Clientes.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          Clientes.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ' RegData registers each DataTable under its own TableName, which is why the tables were
        ' created with the IDObjetosFront names.
        StiReporte.RegData(DocumentosDeBanco)
        StiReporte.RegData(DocumentosDeCompras)
        StiReporte.RegData(DocumentosDeInventario)
        StiReporte.RegData(DocumentosDeVentas)
        StiReporte.RegData(Cuentas)
        StiReporte.RegData(Proveedores)
        StiReporte.RegData(Artículos)
        StiReporte.RegData(Clientes)

        ' Synchronize builds the dictionary's data sources and columns from the registered data,
        ' so the designer and the renderer both see the new tables.
        StiReporte.Dictionary.Synchronize()
#End Region
      ElseIf Reporte.Módulo = MóduloCooperativas Then
        ' The cooperative branch loads catch documents (from Pescadores), purchase and sales
        ' lines, suppliers and clients. After loading, it links them with four relations built by
        ' position in DataSources.
        Dim DocumentosDeCapturas As New DataTable(IDObjetosFront.DocumentosDeCapturas)
        Dim DocumentosDeCompras As New DataTable(IDObjetosFront.DocumentosDeCompras)
        Dim DocumentosDeVentas As New DataTable(IDObjetosFront.DocumentosDeVentas)
        Dim Proveedores As New DataTable(IDObjetosFront.Proveedores)
        Dim Clientes As New DataTable(IDObjetosFront.Clientes)
        Dim SentenciaSqlDataCapturas As String = ""
        Dim SentenciaSqlDataCompras As String = ""
        Dim SentenciaSqlDataVentas As String = ""
        Dim SentenciaSqlDataProveedores As String = ""
        Dim SentenciaSqlDataClientes As String = ""

        ' Design-time cleanup matches the five cooperative table names plus the brand name and
        ' MasterDetail. It also clears all relations, because the four relations are rebuilt
        ' unconditionally after the data is registered.
        If SentenciaSql = "" AndAlso TipoCargaDatos = TipoCargaDatosReportesEnum.Diseñador Then
          Dim Indexes As New List(Of Integer)
          Dim indexo As Integer = -1
          For Each myData In StiReporte.Dictionary.DataSources
            indexo += 1
            If myData.Alias = ZenriTor.Core.Aplicación.Ensamblado.Marca OrElse myData.Alias = IDMasterDetail OrElse
               myData.Alias = IDObjetosFront.DocumentosDeCapturas OrElse
               myData.Alias = IDObjetosFront.DocumentosDeCompras OrElse
               myData.Alias = IDObjetosFront.DocumentosDeVentas OrElse
               myData.Alias = IDObjetosFront.Proveedores OrElse
               myData.Alias = IDObjetosFront.Clientes Then
              Indexes.Add(indexo)
            End If
          Next
          ' This uses the same offset removal as the management branch: each earlier removal
          ' lowers the later positions by one.
          indexo = 0
          For Each Index In Indexes
            StiReporte.Dictionary.DataSources.RemoveAt(Index - indexo)
            indexo += 1
          Next
          StiReporte.Dictionary.Relations.Clear()
          ' Sample purchase and sales lines are limited to the working branch and to the
          ' cooperative concept type. Suppliers and clients use True as the second argument here,
          ' where the management samples pass False.
          Dim Parámetros As New Parámetros
          'Capturas
          SentenciaSqlDataCapturas = Database.Módulos.Cooperativas.Pescadores.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Cooperativas.Pescadores.Propiedades.Nombre.Campo,
                                                                                                                                         .NúmeroRegistros = 10})

          'Compras
          SentenciaSqlDataCompras = Database.Módulos.Compras.Documentos.Renglones.Registro.GetSentenciaSelectForReports(New Parámetros With {.Where = Database.Módulos.Compras.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                                                                                                                                                          "' AND " & Database.Módulos.Compras.Documentos.Renglones.Propiedades.TipoDeConcepto.Campo & "=" & CInt(Database.Módulos.Compras.Documentos.Renglones.TipoDeConcepto.ComprasCooperativa),
                                                                                                                                                       .OrderBy = Database.Módulos.Compras.Documentos.Propiedades.FechaFactura.Campo,
                                                                                                                                                       .NúmeroRegistros = 10})
          'Ventas
          SentenciaSqlDataVentas = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(New Parámetros With {.Where = Database.Módulos.Ventas.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                                                                                                                                                           "' AND " & Database.Módulos.Ventas.Documentos.Renglones.Propiedades.TipoDeConcepto.Campo & "=" & CInt(Database.Módulos.Ventas.Documentos.Renglones.TipoDeConcepto.VentasCooperativaServicios),
                                                                                                                                                        .OrderBy = Database.Módulos.Ventas.Documentos.Propiedades.FechaFactura.Campo,
                                                                                                                                                        .NúmeroRegistros = 10})
          'Proveedores
          SentenciaSqlDataProveedores = Database.Módulos.Compras.Proveedores.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Compras.Proveedores.Propiedades.RFC.Campo,
                                                                                                                                         .NúmeroRegistros = 10}, True)

          'Clientes
          SentenciaSqlDataClientes = Database.Módulos.Ventas.Clientes.Registro.GetSentenciaSelectForReports(New Parámetros With {.OrderBy = Database.Módulos.Ventas.Clientes.Propiedades.Razón.Campo,
                                                                                                                                 .NúmeroRegistros = 10}, True)
        Else
          ' A trailing ";" is stripped so that it does not end up inside the fifth field.
          ' SentenciaSql must hold five comma-separated fields: initial folio, final folio,
          ' producer, client and supplier. For example, "1,50,,C01,;" becomes "1,50,,C01," and
          ' splits into "1", "50", "", "C01", "".
          If SentenciaSql.EndsWith(PuntoYComa) Then SentenciaSql = SentenciaSql.Substring(0, SentenciaSql.Length - 1)

          Dim FolioInicial As String = SentenciaSql.Split(","c)(0)
          Dim FolioFinal As String = SentenciaSql.Split(","c)(1)
          Dim ProductorINI As String = SentenciaSql.Split(","c)(2)
          Dim ClienteProveedorINI As String = SentenciaSql.Split(","c)(3)
          Dim ClienteProveedorFIN As String = SentenciaSql.Split(","c)(4)

          Dim Parámetros As New Parámetros
          'Capturas
          Parámetros = New Parámetros
          ' With no producer, the catches are restricted to Generales.Documentos Código =
          ' RegistroPredeterminado. Otherwise they are restricted to the given Pescador, quoted.
          ' IIf returns Object, which is converted back to the String Where.
          Parámetros.Where = IIf(ProductorINI = SinProcesar, Database.Módulos.Generales.Documentos.Propiedades.Código.Campo & "= " & Database.Módulos.Generales.Documentos.RegistroPredeterminado, Database.Módulos.Cooperativas.Pescadores.Propiedades.Pescador.Select & "='" & ProductorINI & "'")
          Parámetros.OrderBy = Database.Módulos.Cooperativas.Pescadores.Propiedades.Nombre.Campo

          SentenciaSqlDataCapturas = Database.Módulos.Cooperativas.Pescadores.Registro.GetSentenciaSelectForReports(Parámetros)

          'Compras
          Parámetros = New Parámetros
          ' The supplier field is compared unquoted with the purchase document's Código, as
          ' "<table>.<Código>=value". When it is empty, the RegistroPredeterminado condition is
          ' used instead. The folio range, the working branch and the ComprasCooperativa concept
          ' are appended in every case.
          Parámetros.Where = IIf(ClienteProveedorFIN = SinProcesar, Database.Módulos.Generales.Documentos.Propiedades.Código.Select & "= " & Database.Módulos.Generales.Documentos.RegistroPredeterminado, "(" & Database.Módulos.Compras.Documentos.Registro.DATABASE_TABLA & "." & Database.Módulos.Compras.Documentos.Propiedades.Código.Nombre & "=" & ClienteProveedorFIN & ")")
          Parámetros.Where &= " AND (" & Database.Módulos.Compras.Documentos.Renglones.Propiedades.FolioDocumento.Select & " BETWEEN " & FolioInicial & " AND " & FolioFinal &
                              ") AND " & Database.Módulos.Compras.Documentos.Renglones.Propiedades.Sucursal.Select & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                              "' AND " & Database.Módulos.Compras.Documentos.Renglones.Propiedades.TipoDeConcepto.Campo & "=" & CInt(Database.Módulos.Compras.Documentos.Renglones.TipoDeConcepto.ComprasCooperativa)
          Parámetros.OrderBy = Database.Módulos.Compras.Documentos.Propiedades.FechaFactura.Campo

          SentenciaSqlDataCompras = Database.Módulos.Compras.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)

          'Ventas
          Parámetros = New Parámetros
          ' Sales lines mirror purchases but use the client field, ClienteProveedorINI, against
          ' the sales document's Código, with the VentasCooperativaServicios concept.
          Parámetros.Where = IIf(ClienteProveedorINI = SinProcesar, Database.Módulos.Generales.Documentos.Propiedades.Código.Select & "= " & Database.Módulos.Generales.Documentos.RegistroPredeterminado, "(" & Database.Módulos.Ventas.Documentos.Registro.DATABASE_TABLA & "." & Database.Módulos.Ventas.Documentos.Propiedades.Código.Nombre & "=" & ClienteProveedorINI & ")")
          Parámetros.Where &= " AND (" & Database.Módulos.Ventas.Documentos.Renglones.Propiedades.FolioDocumento.Select & " BETWEEN " & FolioInicial & " AND " & FolioFinal &
                              ") AND " & Database.Módulos.Ventas.Documentos.Renglones.Propiedades.Sucursal.Select & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                              "' AND " & Database.Módulos.Ventas.Documentos.Renglones.Propiedades.TipoDeConcepto.Campo & "=" & CInt(Database.Módulos.Ventas.Documentos.Renglones.TipoDeConcepto.VentasCooperativaServicios)
          Parámetros.OrderBy = Database.Módulos.Ventas.Documentos.Propiedades.FechaFactura.Campo

          SentenciaSqlDataVentas = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)

          'Proveedores
          Parámetros = New Parámetros
          ' The supplier table is filtered by the same FIN field as the purchases, this time as a
          ' quoted Código, and the client table by the INI field. An empty field falls back to the
          ' RegistroPredeterminado condition.
          Parámetros.Where = IIf(ClienteProveedorFIN = SinProcesar, Database.Módulos.Generales.Documentos.Propiedades.Código.Campo & "= " & Database.Módulos.Generales.Documentos.RegistroPredeterminado, Database.Módulos.Compras.Proveedores.Propiedades.Código.Select & "='" & ClienteProveedorFIN & "'")
          Parámetros.OrderBy = Database.Módulos.Compras.Proveedores.Propiedades.RFC.Campo

          SentenciaSqlDataProveedores = Database.Módulos.Compras.Proveedores.Registro.GetSentenciaSelectForReports(Parámetros, True)

          'Clientes
          Parámetros = New Parámetros
          Parámetros.Where = IIf(ClienteProveedorINI = SinProcesar, Database.Módulos.Generales.Documentos.Propiedades.Código.Campo & "= " & Database.Módulos.Generales.Documentos.RegistroPredeterminado, Database.Módulos.Ventas.Clientes.Propiedades.Código.Select & "='" & ClienteProveedorINI & "'")
          Parámetros.OrderBy = Database.Módulos.Ventas.Clientes.Propiedades.Razón.Campo

          SentenciaSqlDataClientes = Database.Módulos.Ventas.Clientes.Registro.GetSentenciaSelectForReports(Parámetros, True)

        End If

        Dim MyConexión As MySql.Data.MySqlClient.MySqlConnection
        Dim MyCapturaDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyComprasDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyVentasDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyProveedoresDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter
        Dim MyClientesDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter

        ' As in the management branch, one connection is shared and each Fill opens and closes it.
        MyConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        MyCapturaDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataCapturas, MyConexión)
        MyComprasDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataCompras, MyConexión)
        MyVentasDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataVentas, MyConexión)
        MyProveedoresDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataProveedores, MyConexión)
        MyClientesDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSqlDataClientes, MyConexión)

        Try
          MyCapturaDataAdapter.Fill(DocumentosDeCapturas)
          MyComprasDataAdapter.Fill(DocumentosDeCompras)
          MyVentasDataAdapter.Fill(DocumentosDeVentas)
          MyProveedoresDataAdapter.Fill(Proveedores)
          MyClientesDataAdapter.Fill(Clientes)

          If MyCapturaDataAdapter IsNot Nothing Then MyCapturaDataAdapter.Dispose()
          If MyComprasDataAdapter IsNot Nothing Then MyComprasDataAdapter.Dispose()
          If MyVentasDataAdapter IsNot Nothing Then MyVentasDataAdapter.Dispose()
          If MyProveedoresDataAdapter IsNot Nothing Then MyProveedoresDataAdapter.Dispose()
          If MyClientesDataAdapter IsNot Nothing Then MyClientesDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
        Catch myExcepción As MySql.Data.MySqlClient.MySqlException
          If MyCapturaDataAdapter IsNot Nothing Then MyCapturaDataAdapter.Dispose()
          If MyComprasDataAdapter IsNot Nothing Then MyComprasDataAdapter.Dispose()
          If MyVentasDataAdapter IsNot Nothing Then MyVentasDataAdapter.Dispose()
          If MyProveedoresDataAdapter IsNot Nothing Then MyProveedoresDataAdapter.Dispose()
          If MyClientesDataAdapter IsNot Nothing Then MyClientesDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          ShowErrorMessage(myExcepción, ParentForm)
          Resultado = False
        Catch Excepción As Exception
          If MyCapturaDataAdapter IsNot Nothing Then MyCapturaDataAdapter.Dispose()
          If MyComprasDataAdapter IsNot Nothing Then MyComprasDataAdapter.Dispose()
          If MyVentasDataAdapter IsNot Nothing Then MyVentasDataAdapter.Dispose()
          If MyProveedoresDataAdapter IsNot Nothing Then MyProveedoresDataAdapter.Dispose()
          If MyClientesDataAdapter IsNot Nothing Then MyClientesDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          ShowErrorMessage(Excepción, ParentForm)
          Resultado = False
        End Try

        ' Here the run-time empty check looks at sales lines alone. Empty catches or purchases do
        ' not trigger the notice.
        If TipoCargaDatos = TipoCargaDatosReportesEnum.Ejecución AndAlso
           DocumentosDeVentas.Rows.Count = 0 Then
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          Mensajes.Show(MensajesSinRegistros, ParentForm, MensajeSinRegistros)
          Resultado = False
        End If
        '******************************
        'Renglones
        '******************************
        Dim Indice As Integer = 0
        ' The columns are sorted alphabetically per table, as in the management branch.
        Dim ListaColumnas As New List(Of String)
        For Each myColumn As DataColumn In DocumentosDeCapturas.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          DocumentosDeCapturas.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In DocumentosDeCompras.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          DocumentosDeCompras.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In DocumentosDeVentas.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          DocumentosDeVentas.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In Proveedores.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          Proveedores.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In Clientes.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          Clientes.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next

        ' The order of RegData here matters. The relations below take their parent and child by
        ' position in DataSources: 0 for catches, 1 for purchases, 2 for sales, 3 for suppliers
        ' and 4 for clients.
        StiReporte.RegData(DocumentosDeCapturas)
        StiReporte.RegData(DocumentosDeCompras)
        StiReporte.RegData(DocumentosDeVentas)
        StiReporte.RegData(Proveedores)
        StiReporte.RegData(Clientes)

        StiReporte.Dictionary.Synchronize()

        '******************************
        'Relations
        '******************************
        StiReporte.Dictionary.Relations.Clear()
        ' The four relations all hang from the catches table at position 0. Each one is Active,
        ' and its Alias, Name and NameInSource are the same constant, so layouts can refer to it
        ' by that single name.
        Dim Relation As Stimulsoft.Report.Dictionary.StiDataRelation
        With StiReporte.Dictionary.Relations
          ' MasterDetailDocumentos links catches.Código to the sales-lines column that has the
          ' clients' Código name.
          Relation = New Stimulsoft.Report.Dictionary.StiDataRelation
          Relation.Active = True
          Relation.Alias = IDMasterDetailDocumentos
          Relation.Name = IDMasterDetailDocumentos
          Relation.NameInSource = IDMasterDetailDocumentos
          Relation.ParentSource = StiReporte.Dictionary.DataSources(0)
          Relation.ParentColumns = {Database.Módulos.Cooperativas.Pescadores.Propiedades.Código.Nombre}
          Relation.ChildSource = StiReporte.Dictionary.DataSources(2)
          Relation.ChildColumns = {Database.Módulos.Ventas.Clientes.Propiedades.Código.Nombre}
          .Add(Relation)
        End With

        With StiReporte.Dictionary.Relations
          ' MasterDetailCuentas links catches.Pescador to the purchase-lines column that has the
          ' suppliers' Código name.
          Relation = New Stimulsoft.Report.Dictionary.StiDataRelation
          Relation.Active = True
          Relation.Alias = IDMasterDetailCuentas
          Relation.Name = IDMasterDetailCuentas
          Relation.NameInSource = IDMasterDetailCuentas
          Relation.ParentSource = StiReporte.Dictionary.DataSources(0)
          Relation.ParentColumns = {Database.Módulos.Cooperativas.Pescadores.Propiedades.Pescador.Nombre}
          Relation.ChildSource = StiReporte.Dictionary.DataSources(1)
          Relation.ChildColumns = {Database.Módulos.Compras.Proveedores.Propiedades.Código.Nombre}
          .Add(Relation)
        End With

        With StiReporte.Dictionary.Relations
          ' MasterDetailArtículos links catches.Pescador to the Código column of the supplier
          ' table at position 3.
          Relation = New Stimulsoft.Report.Dictionary.StiDataRelation
          Relation.Active = True
          Relation.Alias = IDMasterDetailArtículos
          Relation.Name = IDMasterDetailArtículos
          Relation.NameInSource = IDMasterDetailArtículos
          Relation.ParentSource = StiReporte.Dictionary.DataSources(0)
          Relation.ParentColumns = {Database.Módulos.Cooperativas.Pescadores.Propiedades.Pescador.Nombre}
          Relation.ChildSource = StiReporte.Dictionary.DataSources(3)
          Relation.ChildColumns = {Database.Módulos.Compras.Proveedores.Propiedades.Código.Nombre}
          .Add(Relation)
        End With

        With StiReporte.Dictionary.Relations
          ' MasterDetailClientes links catches.Código to the Código column of the client table at
          ' position 4.
          Relation = New Stimulsoft.Report.Dictionary.StiDataRelation
          Relation.Active = True
          Relation.Alias = IDMasterDetailClientes
          Relation.Name = IDMasterDetailClientes
          Relation.NameInSource = IDMasterDetailClientes
          Relation.ParentSource = StiReporte.Dictionary.DataSources(0)
          Relation.ParentColumns = {Database.Módulos.Cooperativas.Pescadores.Propiedades.Código.Nombre}
          Relation.ChildSource = StiReporte.Dictionary.DataSources(4)
          Relation.ChildColumns = {Database.Módulos.Ventas.Clientes.Propiedades.Código.Nombre}
          .Add(Relation)
        End With
      Else
#Region "Artículos"
        ' Every other report uses one table. It is created with the MasterDetail name but is
        ' registered at the end under the assembly brand name, so layouts see it as the brand data
        ' source.
        Dim Artículos As New DataTable(IDMasterDetail)
        Dim MyConexión As MySql.Data.MySqlClient.MySqlConnection
        Dim MyArtículosDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter

        Dim ListaColumnas As List(Of String)
        Dim Indice As Integer = 0

        'Limpiando datasources
        If SentenciaSql = "" AndAlso TipoCargaDatos = TipoCargaDatosReportesEnum.Diseñador Then
          ' Design-time cleanup removes only the brand and MasterDetail data sources. The queries
          ' below are the per-type samples capped at 10 rows, and most are limited to the working
          ' branch.
          Dim Indexes As New List(Of Integer)
          Dim indexo As Integer = -1
          For Each myData In StiReporte.Dictionary.DataSources
            indexo += 1
            If myData.Alias = ZenriTor.Core.Aplicación.Ensamblado.Marca OrElse myData.Alias = IDMasterDetail Then
              Indexes.Add(indexo)
            End If
          Next
          indexo = 0
          For Each Index In Indexes
            StiReporte.Dictionary.DataSources.RemoveAt(Index - indexo)
            indexo += 1
          Next
#Region "Consultas especiales"
          ' All sample queries below share this one Parámetros object. NúmeroRegistros = 10 limits
          ' each to ten rows, and each case adds its own Where, GroupBy or OrderBy.
          Dim Parámetros As New Parámetros
          Parámetros.NúmeroRegistros = 10
          Select Case Reporte.Módulo
            Case MóduloBancos
              Select Case Reporte.Tipo
                Case 0 'Bancos'Bancos del SAT
                  SentenciaSql = Database.Módulos.Sat.Banco.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 1 'Bancos'Rubros
                  SentenciaSql = Database.Módulos.Bancos.Configuración.Rubros.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 2 'Bancos'Acreedores
                  SentenciaSql = Database.Módulos.Bancos.Acreedores.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 3 'Bancos'Cuentas
                  ' Bank accounts are limited to the working branch. The Sucursal code is written
                  ' as a single-quoted literal.
                  Parámetros.Where = Database.Módulos.Bancos.Cuentas.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                  SentenciaSql = Database.Módulos.Bancos.Cuentas.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 4 'Bancos'Cheques
                  ' Cheques are bank documents of TipoDocumentoENum.Cheque. Movements (tipo 5)
                  ' select every other document type with "<>", so the two types split the
                  ' documents between them.
                  Parámetros.Where = Database.Módulos.Bancos.Cuentas.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                     "' AND " &
                                     Database.Módulos.Bancos.Documentos.Propiedades.TipoDocumento.Campo & "=" & CInt(Database.Módulos.Bancos.Documentos.TipoDocumentoENum.Cheque)
                  Parámetros.OrderBy = Database.Módulos.Bancos.Documentos.Propiedades.FechaCaptura.Campo

                  SentenciaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 5 'Bancos'Movimientos
                  Parámetros.Where = Database.Módulos.Bancos.Cuentas.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                     "' AND " &
                                     Database.Módulos.Bancos.Documentos.Propiedades.TipoDocumento.Campo & "<>" & CInt(Database.Módulos.Bancos.Documentos.TipoDocumentoENum.Cheque)
                  Parámetros.OrderBy = Database.Módulos.Bancos.Documentos.Propiedades.FechaCaptura.Campo

                  SentenciaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 6 'Bancos'Estado de cuenta
                  ' The statement sample keeps only documents whose Estatus equals
                  ' Constantes.EstatusActivo, ordered by capture date.
                  Parámetros.Where = Database.Módulos.Bancos.Cuentas.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                     "' AND " &
                                     Database.Módulos.Bancos.Documentos.Propiedades.Estatus.Campo & "='" & Constantes.EstatusActivo & "'"
                  Parámetros.OrderBy = Database.Módulos.Bancos.Documentos.Propiedades.FechaCaptura.Campo

                  SentenciaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                ' The custom SQL has its fixed filter markers stripped here. The Reporte.Tipo = 99
                ' block below rebuilds SentenciaSql from SQLPersonalizado anyway, whatever the
                ' module.
                Case 99
                  SentenciaSql = ReemplazaFiltrosConstantes(Reporte.SQLPersonalizado)
              End Select
            Case MóduloInventarios
              Select Case Reporte.Tipo
                Case 0 'Inventarios'Productos del SAT
                  SentenciaSql = Database.Módulos.Sat.Producto.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 1 'Inventarios'Unidades del SAT
                  SentenciaSql = Database.Módulos.Sat.Unidad.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 2 'Inventarios'Clasificaciones
                  SentenciaSql = Database.Módulos.Inventarios.Clasificaciones.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 3 'Inventarios'Catálogo de artículos
                  Parámetros.GroupBy = Database.Módulos.Inventarios.Artículos.Propiedades.Descripción.Campo
                  ' The article catalogue is grouped by description, which leaves one row per
                  ' description. The etiquetas type (10) uses the same query without GroupBy.
                  SentenciaSql = Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(Parámetros, 1, True)
                Case 4 'Inventarios'Lista de precios
                  ' Price lists take the list number first and the Parámetros second, the reverse
                  ' of the other calls.
                  SentenciaSql = Database.Módulos.Inventarios.ListaDePrecios.Registro.GetSentenciaSelectForReports(1, Parámetros)
                Case 5 'Inventarios'Movimientos
                  Parámetros.Where = Database.Módulos.Inventarios.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                  Parámetros.OrderBy = Database.Módulos.Inventarios.Documentos.Propiedades.Fecha.Campo
                  SentenciaSql = Database.Módulos.Inventarios.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 6 'Inventarios'Movimientos detallados
                  Parámetros.Where = Database.Módulos.Inventarios.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                     "' AND " &
                                     Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.Estado.Campo & "='" & Constantes.EstatusActivo & "'"
                  Parámetros.OrderBy = Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.Fecha.Campo
                  SentenciaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 7 'Inventarios'Nombres de listas de precios
                  SentenciaSql = Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 8 'Inventarios'Renglones por fecha
                  Parámetros.Where = Database.Módulos.Inventarios.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                  ' Lines by date are grouped and ordered by FechaComparación.
                  Parámetros.GroupBy = Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.FechaComparación.Campo
                  Parámetros.OrderBy = Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.FechaComparación.Campo

                  SentenciaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 9 'Inventarios'Histórico de series
                  ' The serial-number history is ordered by Identidad. It has no branch filter.
                  Parámetros.OrderBy = Database.Módulos.Inventarios.Series.Histórico.Propiedades.Identidad.Campo
                  SentenciaSql = Database.Módulos.Inventarios.Series.Histórico.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 10 'Inventarios'Etiquetas de artículos
                  SentenciaSql = Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(Parámetros, 1, True)
                Case 11 'Inventarios'Kits
                  SentenciaSql = Database.Módulos.Inventarios.Kits.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 99 'Personalizado
                  SentenciaSql = ReemplazaFiltrosConstantes(Reporte.SQLPersonalizado)
              End Select
            Case MóduloCompras
              Select Case Reporte.Tipo
                Case 0 'Compras'Tipos
                  SentenciaSql = Database.Módulos.Compras.Configuración.Tipos.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 1 'Compras'Giros
                  SentenciaSql = Database.Módulos.Compras.Configuración.Giros.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 2 'Compras'Proveedores
                  SentenciaSql = Database.Módulos.Compras.Proveedores.Registro.GetSentenciaSelectForReports(Parámetros, True)
                Case 3 'Compras'Renglones
                  Parámetros.Where = Database.Módulos.Compras.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                     "' AND " &
                     Database.Módulos.Compras.Documentos.Propiedades.TipoDeConcepto.Campo & "=" & CInt(Database.Módulos.Compras.Documentos.Renglones.TipoDeConcepto.ComprasCompañias)
                  ' Purchase lines are limited to the working branch and the ComprasCompañias
                  ' concept, and are grouped and ordered by capture date.
                  Parámetros.GroupBy = Database.Módulos.Compras.Documentos.Propiedades.FechaCaptura.Campo
                  Parámetros.OrderBy = Database.Módulos.Compras.Documentos.Propiedades.FechaCaptura.Campo

                  SentenciaSql = Database.Módulos.Compras.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 4 'Compras'Movimientos
                  Parámetros.Where = Database.Módulos.Compras.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                  Parámetros.OrderBy = Database.Módulos.Compras.Documentos.Propiedades.FechaFactura.Campo
                  SentenciaSql = Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 5 'Compras'Movimientos'Activas
                  Parámetros.Where = Database.Módulos.Compras.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                     "' AND " & Database.Módulos.Compras.Documentos.Propiedades.Estatus.Campo & "='" & Constantes.EstatusActivo & "'"
                  Parámetros.OrderBy = Database.Módulos.Compras.Documentos.Propiedades.FechaFactura.Campo
                  SentenciaSql = Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 99 'Personalizado
                  SentenciaSql = ReemplazaFiltrosConstantes(Reporte.SQLPersonalizado)
              End Select
            Case MóduloVentas
              Select Case Reporte.Tipo
                Case 0 'Ventas'Formas de pago
                  SentenciaSql = Database.Módulos.Sat.FormaDePago.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 1 'Ventas'Método de pagos
                  SentenciaSql = Database.Módulos.Sat.MétodoDePago.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 2 'Ventas'Tipos
                  SentenciaSql = Database.Módulos.Ventas.Configuración.Tipos.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 3 'Ventas'Giros
                  SentenciaSql = Database.Módulos.Ventas.Configuración.Giros.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 4 'Ventas'Clientes
                  SentenciaSql = Database.Módulos.Ventas.Clientes.Registro.GetSentenciaSelectForReports(Parámetros, True)
                Case 5 'Ventas'Presupuestos
                  ' Quotes are sales lines of the VentasPresupuesto concept in the working branch,
                  ' grouped and ordered by capture date.
                  Parámetros.Where = Database.Módulos.Ventas.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                     "' AND " &
                                     Database.Módulos.Ventas.Documentos.Propiedades.TipoDeConcepto.Campo & "=" & CInt(Database.Módulos.Ventas.Documentos.Renglones.TipoDeConcepto.VentasPresupuesto)
                  Parámetros.GroupBy = Database.Módulos.Ventas.Documentos.Propiedades.FechaCaptura.Campo
                  Parámetros.OrderBy = Database.Módulos.Ventas.Documentos.Propiedades.FechaCaptura.Campo

                  SentenciaSql = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 6 'Ventas'Movimientos
                  Parámetros.Where = Database.Módulos.Ventas.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                  Parámetros.OrderBy = Database.Módulos.Ventas.Documentos.Propiedades.FechaFactura.Campo
                  SentenciaSql = Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(Parámetros, True)
                Case 7 'Ventas'Movimientos'Activa
                  Parámetros.Where = Database.Módulos.Ventas.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                     "' AND " & Database.Módulos.Ventas.Documentos.Propiedades.Estatus.Campo & "='" & Constantes.EstatusActivo & "'"
                  ' Active sales movements (tipo 7) are ordered by DiasPlazo rather than by
                  ' invoice date.
                  Parámetros.OrderBy = Database.Módulos.Ventas.Documentos.Propiedades.DiasPlazo.Campo
                  SentenciaSql = Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(Parámetros, True)
                Case 8 'Ventas'Aplicaciones
                  ' Applications compare the line's TipoDeConcepto field with
                  ' Aplicaciones.TipoDocumentoEnum.Ventas and are ordered by FechaCr.
                  Parámetros.Where = Database.Módulos.Ventas.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código &
                                     "' AND " &
                                     Database.Módulos.Ventas.Documentos.Renglones.Propiedades.TipoDeConcepto.Campo & "=" & CInt(Database.Módulos.Ventas.Aplicaciones.TipoDocumentoEnum.Ventas)
                  Parámetros.OrderBy = Database.Módulos.Ventas.Aplicaciones.Propiedades.FechaCr.Campo
                  SentenciaSql = Database.Módulos.Ventas.Aplicaciones.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 9 'Ventas'Vendedores
                  SentenciaSql = Database.Módulos.Ventas.Vendedores.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 99 'Personalizado
                  SentenciaSql = ReemplazaFiltrosConstantes(Reporte.SQLPersonalizado)
              End Select
            Case MóduloPuntoDeVenta
              Select Case Reporte.Tipo
                Case 0 'PuntoDeVenta'Movimientos
                  Parámetros.Where = Database.Módulos.PuntoDeVenta.Documentos.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                  ' Point-of-sale movements are filtered on the point-of-sale Sucursal, grouped by
                  ' the sales documents' FechaCaptura field name, and ordered by Relación1.
                  Parámetros.GroupBy = Database.Módulos.Ventas.Documentos.Propiedades.FechaCaptura.Campo
                  Parámetros.OrderBy = Database.Módulos.PuntoDeVenta.Documentos.Propiedades.Relación1.Campo
                  SentenciaSql = Database.Módulos.PuntoDeVenta.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 1 'PuntoDeVenta'Efectivo
                  Parámetros.Where = Database.Módulos.PuntoDeVenta.Efectivo.Propiedades.Sucursal.Campo & "='" & EstructuraGlobal.SucursalDeTrabajo.Código & "'"
                  Parámetros.OrderBy = Database.Módulos.PuntoDeVenta.Efectivo.Propiedades.FechaApertura.Campo
                  SentenciaSql = Database.Módulos.PuntoDeVenta.Efectivo.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 99 'Personalizado
                  SentenciaSql = ReemplazaFiltrosConstantes(Reporte.SQLPersonalizado)
              End Select
            Case MóduloGerenciales
              Select Case Reporte.Tipo
                Case 1
                  'Todos los documentos
                  Parámetros.Where = Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.Estado.Campo & "='" & Constantes.EstatusActivo & "'"
                  Parámetros.OrderBy = Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.Fecha.Campo
                  SentenciaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                Case 99
                  SentenciaSql = ReemplazaFiltrosConstantes(Reporte.SQLPersonalizado)
              End Select
            ' Modules not listed here leave SentenciaSql empty in design mode.
            Case Else
              'Personalizado
          End Select
#End Region
        End If
#End Region

        ' Custom reports (tipo 99) always take their SQL from SQLPersonalizado, in design and at
        ' run time, in every module. This replaces whatever SentenciaSql arrived, including the
        ' filtered query built by IniciaReporte.
        If Reporte.Tipo = 99 Then
#Region "Personalizado"
          SentenciaSql = ReemplazaFiltrosConstantes(Reporte.SQLPersonalizado)
          ' When nothing is left after the markers are stripped, the record's SQL is set to the
          ' placeholder SELECT in memory. True is returned at once, before any data source is
          ' registered, so the designer opens with a hint query to replace.
          If SentenciaSql = SinProcesar Then
            Reporte.SQLPersonalizado = SeleccioneSentencia
            Resultado = True
            Return Resultado
          End If

          ' Missing dates default to now, with the start twelve months earlier. They are assigned
          ' as Date into String parameters and parsed back with CDate below, so both conversions
          ' use the current culture.
          If FechaFinal = SinProcesar Then FechaFinal = Now
          If FechaInicial = SinProcesar Then FechaInicial = Now.AddMonths(-12)

          'Aquí se reemplazan los filtros del SQL personalizado.
          SentenciaSql = SentenciaSql.Replace(Filtro_Sucursal, EstructuraGlobal.SucursalDeTrabajo.Código)
          ' The date markers are replaced with values formatted as "yyyy-MM-dd HH:mm:ss" and
          ' pasted into the text. The SQL must supply the quotes around {FECHA_INICIAL},
          ' {FECHA_FINAL} and {FECHA_ACTUAL}.
          SentenciaSql = SentenciaSql.Replace(Filtro_FechaInicial, Format(CDate(FechaInicial), HorarioSQL))
          SentenciaSql = SentenciaSql.Replace(Filtro_FechaFinal, Format(CDate(FechaFinal), HorarioSQL))
          ' {FECHA_ACTUAL} is always the moment this line runs, whatever filter dates were used.
          SentenciaSql = SentenciaSql.Replace(Filtro_FechaActual, Format(Now, HorarioSQL))
          ' The {CONDICION_…} markers are replaced with the clauses that the filter dialog built.
          ' Without a FiltrosReturn (designer, PDF export), the markers stay in the SQL as
          ' written.
          If Not ObjetoFiltros Is Nothing Then
            SentenciaSql = SentenciaSql.Replace(Filtro_FiltroSucursal, ObjetoFiltros.FiltroSucursal)
            SentenciaSql = SentenciaSql.Replace(Filtro_FiltroCliente, ObjetoFiltros.FiltroCliente)
            SentenciaSql = SentenciaSql.Replace(Filtro_FiltroVendedor, ObjetoFiltros.FiltroVendedor)
            SentenciaSql = SentenciaSql.Replace(Filtro_FiltroArtículo, ObjetoFiltros.FiltroArtículo)
          End If
#End Region
        End If

#Region "Artículos"
        ' The final query runs on a new connection. Parameter values from the filter are attached
        ' to the select command. With no ObjetoFiltros, the null-conditional passes Nothing
        ' instead.
        MyConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        MyArtículosDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSql, MyConexión)
        ZenriTor.Core.Database.Funciones.AgregarValores(MyArtículosDataAdapter.SelectCommand, ObjetoFiltros?.Parámetros)
        Try
          ' A failed fill leaves the table empty and the result False. The per-module code below
          ' and the registration at the end still run.
          MyArtículosDataAdapter.Fill(Artículos)
          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
        Catch myExcepción As MySql.Data.MySqlClient.MySqlException
          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          ShowErrorMessage(myExcepción, ParentForm)
          Resultado = False
        Catch Excepción As Exception
          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
          If MyConexión IsNot Nothing Then MyConexión.Dispose()
          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
          ShowErrorMessage(Excepción, ParentForm)
          Resultado = False
        End Try
        ' After the main query, some types read opening totals from ConsultaInicial, and kit
        ' labels may expand their rows. The other types only get the run-time empty-row check.
        With Reporte
          Select Case .Módulo
#Region "Bancos"
            Case MóduloBancos
              Select Case .Tipo
                Case 6
                  'Estado de cuenta
                  If ConsultaInicial <> SinProcesar Then
                    MyConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                    Dim ComandoSql As New MySql.Data.MySqlClient.MySqlCommand(ConsultaInicial, MyConexión)
                    Dim Reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
                    Try
                      MyConexión.Open()
                      ' CloseConnection makes Reader.Close in Finally also close the connection,
                      ' and Dispose follows.
                      Reader = ComandoSql.ExecuteReader(CommandBehavior.CloseConnection)
                      While Reader.Read()
                        ' Every row overwrites the two variables, so only the last row's values
                        ' remain. A NULL column becomes 0. Retiro feeds SaldoAcumuladoInicial and
                        ' Deposito feeds SaldoAcumuladoAnterior.
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.SaldoAcumuladoInicial.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Bancos.Documentos.Propiedades.Retiro.Nombre)), Reader(Database.Módulos.Bancos.Documentos.Propiedades.Retiro.Nombre), 0)
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.SaldoAcumuladoAnterior.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Bancos.Documentos.Propiedades.Deposito.Nombre)), Reader(Database.Módulos.Bancos.Documentos.Propiedades.Deposito.Nombre), 0)
                      End While
                    Catch myExcepción As MySql.Data.MySqlClient.MySqlException
                      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                      ShowErrorMessage(myExcepción, ParentForm)
                      Resultado = False
                    Catch Excepción As Exception
                      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                      ShowErrorMessage(Excepción, ParentForm)
                      Resultado = False
                    Finally
                      If Reader IsNot Nothing Then Reader.Close()
                      If ComandoSql IsNot Nothing Then ComandoSql.Dispose()
                      If MyConexión IsNot Nothing Then MyConexión.Dispose()
                    End Try
                  End If
                ' Only the non-statement bank types show the "no records" notice at run time. The
                ' statement itself may print with an empty table.
                Case Else
                  If TipoCargaDatos = TipoCargaDatosReportesEnum.Ejecución AndAlso
                     Artículos.Rows.Count = 0 Then
                    If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                    Mensajes.Show(MensajesSinRegistros, ParentForm, MensajeSinRegistros)
                    Resultado = False
                  End If
              End Select
#End Region
#Region "Inventarios"
            Case MóduloInventarios
              Select Case .Tipo
                ' The inventory detail statement reads four sums (previous and current entries and
                ' exits) from the last row of ConsultaInicial into the matching variables. NULL
                ' becomes 0.
                Case 6
                  If ConsultaInicial <> SinProcesar Then
                    MyConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                    Dim ComandoSql As New MySql.Data.MySqlClient.MySqlCommand(ConsultaInicial, MyConexión)
                    Dim Reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
                    Try
                      MyConexión.Open()
                      Reader = ComandoSql.ExecuteReader(CommandBehavior.CloseConnection)
                      While Reader.Read()
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.EntradaAnterior.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Inventarios.Documentos.Propiedades.SumaEntradas.Nombre)), Reader(Database.Módulos.Inventarios.Documentos.Propiedades.SumaEntradas.Nombre), 0)
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.SalidaAnterior.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Inventarios.Documentos.Propiedades.SumaSalidas.Nombre)), Reader(Database.Módulos.Inventarios.Documentos.Propiedades.SumaSalidas.Nombre), 0)
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.EntradaActual.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Inventarios.Documentos.Propiedades.SumaEntradasActual.Nombre)), Reader(Database.Módulos.Inventarios.Documentos.Propiedades.SumaEntradasActual.Nombre), 0)
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.SalidaActual.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Inventarios.Documentos.Propiedades.SumaSalidasActual.Nombre)), Reader(Database.Módulos.Inventarios.Documentos.Propiedades.SumaSalidasActual.Nombre), 0)
                      End While
                    Catch myExcepción As MySql.Data.MySqlClient.MySqlException
                      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                      ShowErrorMessage(myExcepción, ParentForm)
                      Resultado = False
                    Catch Excepción As Exception
                      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                      ShowErrorMessage(Excepción, ParentForm)
                      Resultado = False
                    Finally
                      If Reader IsNot Nothing Then Reader.Close()
                      If ComandoSql IsNot Nothing Then ComandoSql.Dispose()
                      If MyConexión IsNot Nothing Then MyConexión.Dispose()
                    End Try
                  End If
                Case 10
                  ' For labels (tipo 10), ConsultaInicial selects the expansion mode.
                  ' SelectComponentes or an empty value keeps the rows as queried, SelectReemplazo
                  ' repeats kit rows, and SelectReemplazoDocumento swaps in article rows.
                  Select Case ConsultaInicial
                    Case Database.Módulos.Inventarios.Kits.Registro.SelectComponentes,
                         SinProcesar
                    Case Database.Módulos.Inventarios.Kits.Registro.SelectReemplazo
                      ' Each kit row is copied kit quantity × component quantity times into a
                      ' clone of the same schema. For example, 2 kits of a component used 3 times
                      ' gives 6 copies. A product of 0 or less drops the row.
                      Dim Artículos0 As DataTable = Artículos.Clone
                      For Each Kit As DataRow In Artículos.Rows
                        ' The two quantity columns are named the kits table plus "_" plus
                        ' CantidadReal, and KitsComponentes plus CantidadReal. The product is
                        ' converted to Integer on assignment, which rounds fractional quantities.
                        Dim vecesComponente As Integer = Kit(Database.Módulos.Inventarios.Kits.Registro.DATABASE_TABLA & "_" & Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.CantidadReal.Nombre) * Kit(Database.Módulos.Inventarios.Kits.Registro.KitsComponentes & Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.CantidadReal.Nombre)
                        For howManyTimesDelComponente As Integer = 1 To vecesComponente
                          Dim Nuevo_Artículo As DataRow = Artículos0.NewRow
                          Nuevo_Artículo.ItemArray = Kit.ItemArray
                          Artículos0.Rows.Add(Nuevo_Artículo)
                        Next
                      Next
                      Artículos = Artículos0
                    Case Database.Módulos.Inventarios.Kits.Registro.SelectReemplazoDocumento

                      ' The codes of the queried rows are joined into a quoted, comma-separated
                      ' list. For codes A1 and B2 the result is "'A1','B2'". An empty list ends
                      ' with the "no records" notice.
                      Dim Documentos As String = SinProcesar

                      For Each Documento As DataRow In Artículos.Rows
                        If Documentos = SinProcesar Then
                          Documentos = "'" & Documento(Database.Módulos.Inventarios.Artículos.Propiedades.Código.Nombre) & "'"
                        Else
                          Documentos = Documentos & ",'" & Documento(Database.Módulos.Inventarios.Artículos.Propiedades.Código.Nombre) & "'"
                        End If
                      Next

                      If Documentos = SinProcesar Then
                        If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                        Mensajes.Show(MensajesSinRegistros, ParentForm, MensajeSinRegistros)
                        Resultado = False
                      Else
                        ' ConsultaInicial is reused to hold a new article query restricted to
                        ' those codes and grouped by description.
                        ConsultaInicial = Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(New Parámetros With {.Where = Database.Módulos.Inventarios.Artículos.Propiedades.Código.Select & " IN(" & Documentos & ")",
                                                                                                                                            .GroupBy = Database.Módulos.Inventarios.Artículos.Propiedades.Descripción.Campo}, 1, True)

                        MyConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                        MyArtículosDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(ConsultaInicial, MyConexión)

                        Dim DocumentosDataTable As New DataTable

                        Try
                          MyArtículosDataAdapter.Fill(DocumentosDataTable)
                          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
                          If MyConexión IsNot Nothing Then MyConexión.Dispose()
                        Catch myExcepción As MySql.Data.MySqlClient.MySqlException
                          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
                          If MyConexión IsNot Nothing Then MyConexión.Dispose()
                          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                          ShowErrorMessage(myExcepción, ParentForm)
                          Resultado = False
                        Catch Excepción As Exception
                          If MyArtículosDataAdapter IsNot Nothing Then MyArtículosDataAdapter.Dispose()
                          If MyConexión IsNot Nothing Then MyConexión.Dispose()
                          If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                          ShowErrorMessage(Excepción, ParentForm)
                          Resultado = False
                        End Try

                        ' The result takes the schema of the second query. For each queried row,
                        ' every article row with the same Código is repeated vecesComponente
                        ' times.
                        Dim Artículos0 As DataTable = DocumentosDataTable.Clone
                        For Each Kit As DataRow In Artículos.Rows
                          Dim vecesComponente As Integer = 0
                          For Each Documento As DataRow In DocumentosDataTable.Rows
                            If Kit(Database.Módulos.Inventarios.Artículos.Propiedades.Código.Nombre) = Documento(Database.Módulos.Inventarios.Artículos.Propiedades.Código.Nombre).ToString() Then
                              ' TipoDeCantidadComponenteEnum.Fijo (0) multiplies the line quantity
                              ' by the component quantity. Any other value uses the line quantity
                              ' alone.
                              If Kit(Database.Módulos.Inventarios.Artículos.Propiedades.TipoDeCantidadComponentes.Nombre) = TipoDeCantidadComponenteEnum.Fijo Then
                                vecesComponente = Kit(Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.CantidadReal.Nombre) * Kit(Database.Módulos.Inventarios.Kits.Registro.KitsComponentes & Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.CantidadReal.Nombre)
                              Else
                                vecesComponente = Kit(Database.Módulos.Inventarios.Documentos.Renglones.Propiedades.CantidadReal.Nombre)
                              End If

                              For howManyTimesDeReemplazo As Integer = 1 To vecesComponente
                                Dim Nuevo_Artículo As DataRow = Artículos0.NewRow
                                Nuevo_Artículo.ItemArray = Documento.ItemArray
                                Artículos0.Rows.Add(Nuevo_Artículo)
                              Next
                            End If
                          Next
                        Next
                        Artículos = Artículos0
                      End If
                  End Select
                  ' Blank rows are inserted at the top so that printing starts at label number
                  ' IniciarEnEtiqueta. For example, 4 inserts three empty rows and 1 (the default)
                  ' inserts none. This applies in every tipo 10 mode.
                  If IniciarEnEtiqueta > 1 Then
                    For Eliminados As Integer = 2 To IniciarEnEtiqueta
                      Artículos.Rows.InsertAt(Artículos.NewRow, 0)
                    Next
                  End If
                ' Inventory types other than 6 and 10 show the "no records" notice when the
                ' run-time table is empty.
                Case Else
                  If TipoCargaDatos = TipoCargaDatosReportesEnum.Ejecución AndAlso
                     Artículos.Rows.Count = 0 Then
                    If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                    Mensajes.Show(MensajesSinRegistros, ParentForm, MensajeSinRegistros)
                    Resultado = False
                  End If
              End Select
            Case MóduloCompras
              Select Case .Tipo
                ' The purchases statement maps SumaCapital to CapitalInicial and SumaInteres to
                ' CapitalAnterior, taking the last row of ConsultaInicial. NULL becomes 0.
                Case 5
                  'Estado de cuenta
                  If ConsultaInicial <> SinProcesar Then
                    MyConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                    Dim ComandoSql As New MySql.Data.MySqlClient.MySqlCommand(ConsultaInicial, MyConexión)
                    Dim Reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
                    Try
                      MyConexión.Open()
                      Reader = ComandoSql.ExecuteReader(CommandBehavior.CloseConnection)
                      While Reader.Read()
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.CapitalInicial.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Compras.Documentos.Propiedades.SumaCapital.Nombre)), Reader(Database.Módulos.Compras.Documentos.Propiedades.SumaCapital.Nombre), 0)
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.CapitalAnterior.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Compras.Documentos.Propiedades.SumaInteres.Nombre)), Reader(Database.Módulos.Compras.Documentos.Propiedades.SumaInteres.Nombre), 0)
                      End While
                    Catch myExcepción As MySql.Data.MySqlClient.MySqlException
                      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                      ShowErrorMessage(myExcepción, ParentForm)
                      Resultado = False
                    Catch Excepción As Exception
                      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                      ShowErrorMessage(Excepción, ParentForm)
                      Resultado = False
                    Finally
                      If Reader IsNot Nothing Then Reader.Close()
                      If ComandoSql IsNot Nothing Then ComandoSql.Dispose()
                      If MyConexión IsNot Nothing Then MyConexión.Dispose()
                    End Try
                  End If
                Case Else
                  If TipoCargaDatos = TipoCargaDatosReportesEnum.Ejecución AndAlso
                     Artículos.Rows.Count = 0 Then
                    If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                    Mensajes.Show(MensajesSinRegistros, ParentForm, MensajeSinRegistros)
                    Resultado = False
                  End If
              End Select
            Case MóduloVentas
              Select Case .Tipo
                ' The sales statement reads SaldoInicial from the sales SumaCapital column, and
                ' CapitalAnterior from the column named by the purchases' SumaInteres property.
                Case 7
                  'Estado de cuenta
                  If ConsultaInicial <> SinProcesar Then
                    MyConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                    Dim ComandoSql As New MySql.Data.MySqlClient.MySqlCommand(ConsultaInicial, MyConexión)
                    Dim Reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
                    Try
                      MyConexión.Open()
                      Reader = ComandoSql.ExecuteReader(CommandBehavior.CloseConnection)
                      While Reader.Read()
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.SaldoInicial.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Ventas.Documentos.Propiedades.SumaCapital.Nombre)), Reader(Database.Módulos.Ventas.Documentos.Propiedades.SumaCapital.Nombre), 0)
                        StiReporte.Dictionary.Variables(Database.Módulos.Comunes.Reportes.Propiedades.CapitalAnterior.Nombre).Value = IIf(Not IsDBNull(Reader(Database.Módulos.Compras.Documentos.Propiedades.SumaInteres.Nombre)), Reader(Database.Módulos.Compras.Documentos.Propiedades.SumaInteres.Nombre), 0)
                      End While
                    Catch myExcepción As MySql.Data.MySqlClient.MySqlException
                      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                      ShowErrorMessage(myExcepción, ParentForm)
                      Resultado = False
                    Catch Excepción As Exception
                      If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                      ShowErrorMessage(Excepción, ParentForm)
                      Resultado = False
                    Finally
                      If Reader IsNot Nothing Then Reader.Close()
                      If ComandoSql IsNot Nothing Then ComandoSql.Dispose()
                      If MyConexión IsNot Nothing Then MyConexión.Dispose()
                    End Try
                  End If
                ' Only sales types other than 7 get the empty check. Point-of-sale, management and
                ' custom-module reports get none at this stage.
                Case Else
                  If TipoCargaDatos = TipoCargaDatosReportesEnum.Ejecución AndAlso
                     Artículos.Rows.Count = 0 Then
                    If ParentForm IsNot Nothing Then DirectCast(ParentForm, Form).Cursor = Cursors.Default
                    Mensajes.Show(MensajesSinRegistros, ParentForm, MensajeSinRegistros)
                    Resultado = False
                  End If
              End Select
#End Region
          End Select
        End With
#End Region
#Region "Registrando datasource en reporte"
        ' The single table's columns are sorted alphabetically before registration, the same as in
        ' the multi-table branches. This also runs after a query error, on the empty table.
        ListaColumnas = New List(Of String)
        For Each myColumn As DataColumn In Artículos.Columns
          ListaColumnas.Add(myColumn.ColumnName)
        Next
        ListaColumnas.Sort()
        Indice = 0
        For Each Columna In ListaColumnas
          Artículos.Columns(Columna).SetOrdinal(Indice)
          Indice += 1
        Next
        ' The table is registered under the assembly brand name rather than its own MasterDetail
        ' TableName. That name is one of the aliases the design-time cleanup removes.
        StiReporte.RegData(ZenriTor.Core.Aplicación.Ensamblado.Marca, Artículos)
#End Region
      End If

      ' True unless any step set False. A custom report with empty SQL has already returned True
      ' above.
      Return Resultado
    End Function
    ''' <summary>
    ''' Turns an object graph into report variables by reflection. ObjetoImportante is only a
    ''' template that supplies the list of public, declared, instance and static properties. The
    ''' values are read from Objeto, so Objeto must be of the template's type or derived from it.
    ''' MóduloObjeto is the variable category and Desc the name prefix. For example, with Desc
    ''' "Empresa", a property P becomes "EmpresaP", and a property Q inside an application-type
    ''' property P becomes "EmpresaP_Q".
    ''' </summary>
    Private Sub CreateObjectReportData(ByRef StiReporte As StiReport,
                                     ObjetoImportante As Object, Objeto As Object, MóduloObjeto As String, Optional Desc As String = "")
      Dim myBindingFlags As Reflection.BindingFlags =
            Reflection.BindingFlags.DeclaredOnly Or
            Reflection.BindingFlags.Instance Or
            Reflection.BindingFlags.Static Or
            Reflection.BindingFlags.Public
      Dim misPropiedades() As Reflection.PropertyInfo = ObjetoImportante.GetType().GetProperties(myBindingFlags)
      For Each Propiedad In misPropiedades
        ' For user records, Contraseña and Confirmación are skipped. Objects of any other type
        ' keep all their properties.
        If TypeOf Objeto IsNot Database.Módulos.Generales.Usuarios.Registro OrElse (Propiedad.Name <> Database.Módulos.Generales.Usuarios.Contraseña.Nombre AndAlso Propiedad.Name <> Database.Módulos.Generales.Usuarios.Confirmación.Nombre) Then
          ' A property whose type's full name starts with the assembly brand is an application
          ' type. The walk recurses into it, adding the property name and "_" to the prefix,
          ' instead of storing it as a single variable.
          If Propiedad.PropertyType.FullName.StartsWith(ZenriTor.Core.Aplicación.Ensamblado.Marca) Then
            ' Application-typed properties named Código, and types whose name ends in "Versiones",
            ' are walked through their base type instead of their own type.
            If Propiedad.Name <> Database.Módulos.Generales.Documentos.Propiedades.Código.Nombre AndAlso
               Not Propiedad.PropertyType.FullName.EndsWith(NombreDeVersiones) Then
              ' An instance of the property's type is created from the module file that declares
              ' the property. That type needs a public parameterless constructor, and Unwrap
              ' returns the instance used as the next template.
              Dim Instancia_OtroObjeto As Runtime.Remoting.ObjectHandle = Activator.CreateInstanceFrom(Propiedad.Module.Name, Propiedad.PropertyType.FullName)
              CreateObjectReportData(StiReporte, Instancia_OtroObjeto.Unwrap, Propiedad.GetValue(Objeto, Nothing), MóduloObjeto, Desc & Propiedad.Name & ID)
            Else
              Dim Instancia_OtroObjeto As Runtime.Remoting.ObjectHandle = Activator.CreateInstanceFrom(Propiedad.Module.Name, Propiedad.PropertyType.BaseType.FullName)
              CreateObjectReportData(StiReporte, Instancia_OtroObjeto.Unwrap, Propiedad.GetValue(Objeto, Nothing), MóduloObjeto, Desc & Propiedad.Name & ID)
            End If
          Else
            ' Leaf properties become one variable each, holding the value read from Objeto when
            ' this method runs.
            StiReporte.Dictionary.Variables.Add(MóduloObjeto, Desc & Propiedad.Name, Propiedad.GetValue(Objeto, Nothing))
          End If
        End If
      Next
    End Sub
    ''' <summary>
    ''' Removes the article, client, branch and vendor markers from custom SQL by replacing each
    ''' with an empty string. The {CONDICION_…} markers are separate constants and are not touched
    ''' here.
    ''' </summary>
    Private Function ReemplazaFiltrosConstantes(texto As String) As String
      Return texto.Replace(Filtro_Artículo, String.Empty).Replace(Filtro_Cliente, String.Empty).Replace(Filtro_Sucursal, String.Empty).Replace(Filtro_Vendedor, String.Empty)
    End Function
#End Region

    ''' <summary>
    ''' Load mode for CreateReportData. Diseñador with an empty SentenciaSql triggers data-source
    ''' cleanup and 10-row sample queries. Ejecución turns on the "no records" checks.
    ''' </summary>
    Public Enum TipoCargaDatosReportesEnum As Integer
      Diseñador = 0
      Inicialización = 1
      Ejecución = 2
    End Enum
  End Module
End Namespace
