#Region "Importaciones"
Imports System.IO
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Office
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
#End Region

Namespace Formularios.Herramientas

    Partial Public Class Interfaz
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

        ''' <summary>
        ''' Runs one background step chosen by args.Operación. CargandoInformación exports a query
        ''' result to a workbook in the interfaces folder under the application's startup path.
        ''' GrabandoInformación reads the edited workbook from that same path and writes its rows to
        ''' the database. The routine is picked by comparing RutinaEspecial with enum member names.
        ''' Every exception raised inside the Try is stored in args instead of propagating, and
        ''' e.Result is set on both paths.
        ''' </summary>
        Private Sub Tarea_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

            ' This cast is outside the Try, so an argument of another type fails here and is not
            ' stored in args.
            Dim args As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

            ' Both operation branches run inside this Try. Every inner Catch in the routines below
            ' ends with a rethrow, so a failure inside a routine reaches the Catch at the bottom
            ' only after that routine's own Using, Rollback or Dispose steps have run.
            Try

                ' This handler runs on the BackgroundWorker thread, not the UI thread, so every
                ' change to LabelInfo below goes through Me.Invoke. Invoke waits until the UI
                ' thread has run the delegate, and only then does the worker continue.
                Select Case args.Operación

                    ' Each export case fills a fresh table from one query, writes it to that
                    ' routine's template and returns the path.
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación

                        ' Path is shared by all export routines. Each case sets it before use, and
                        ' the movements case sets it three times, once per workbook.
                        Dim Path As String = Textos.Vacío
                        ' Every case overwrites Consulta before its adapter is built, so the
                        ' starting value is never sent to the server.
                        Dim Consulta As String = Textos.Vacío
                        ' One table per call is enough for the single-query routines, because
                        ' exactly one case runs. The movements case needs three result sets and
                        ' replaces this table between its queries.
                        Dim Informacion As New DataTable

                        ' Each case matches an enum member's name as text. An unknown routine runs
                        ' no case.
                        Select Case RutinaEspecial

                            ' The routine name is compared as text with the enum member's
                            ' ToString. A RutinaEspecial spelled differently from every member
                            ' runs nothing and still ends as a success.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVCLF.ToString

                                ' The classifications query. Its result becomes the workbook that
                                ' the TOOLINTINVCLF import reads back on the next step.
                                Consulta = Textos.Inventarios.Clasificaciones.ConsultarAdvanceIntelligent

                                ' The connection is built from the global connection string on
                                ' every call. This Using disposes it when the block ends,
                                ' including when Fill throws.
                                Using Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                                    ' The adapter wraps the query text and the connection. Its
                                    ' select command is what Fill runs.
                                    Using Comando As New MySqlDataAdapter(Consulta, Conexión)

                                        ' Both handlers below only rethrow. A failing query
                                        ' therefore unwinds through the two Using blocks, which
                                        ' dispose the adapter and the connection, and is then
                                        ' recorded by the outer Catch.
                                        Try

                                            ' Fill opens the closed connection itself and closes
                                            ' it again when done.
                                            Comando.Fill(Informacion)

                                        Catch ex As MySqlException

                                            ' A MySqlException keeps its type here, which lets the
                                            ' completion handler pick its database error message
                                            ' for it.
                                            Throw ex

                                        Catch ex As Exception

                                            ' Any other exception from Fill is recorded the same
                                            ' way and later reported with the generic application
                                            ' error text.
                                            Throw ex

                                        End Try

                                    End Using

                                End Using

                                ' Refresh repaints the label immediately, before the export
                                ' starts.
                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                ' If the form has been closed while the worker runs, Invoke throws
                                ' instead of updating the label, and the outer Catch records that
                                ' as a failed step.
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                ' Export and import of each routine use this same path, so the
                                ' workbook written here is the one read back on save.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarClasificaciones)

                                ' A separate exporter object is created for each workbook this
                                ' routine writes.
                                Dim Excel As New Excel

                                ' Every export writes to the sheet named by
                                ' ExportarClasificacionesHoja, and every import reads with the
                                ' Textos.Clasificaciones query and table name, so each template
                                ' must provide that sheet.
                                Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                ' Resultado holds one path here, but the movements export stores a
                                ' List(Of String), so readers of Resultado must handle both types.
                                args.Resultado = Path

                                ' Reached only after Exportar returns and Resultado is set. If the
                                ' export throws, this line is skipped, the label keeps the export
                                ' message and Resultado is never assigned.
                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Vacío))
                                ' Repaints the cleared label at once instead of waiting for the UI
                                ' thread's next paint cycle.
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                            ' Same sequence as the classifications export, with the items query
                            ' and template.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVART.ToString

                                ' The items workbook written from this query is the one whose
                                ' headers later decide which columns the TOOLINTINVART import
                                ' updates.
                                Consulta = Textos.Inventarios.Artículos.ConsultarAdvanceIntelligent

                                Using Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                                    Using Comando As New MySqlDataAdapter(Consulta, Conexión)

                                        Try

                                            ' Informacion is still empty here, because only this
                                            ' case runs for the call. Fill creates its columns
                                            ' from the query and adds the rows.
                                            Comando.Fill(Informacion)

                                        Catch ex As MySqlException

                                            Throw ex

                                        Catch ex As Exception

                                            Throw ex

                                        End Try

                                    End Using

                                End Using

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                ' This path and the one built in the TOOLINTINVART import case
                                ' combine the same three parts, so renaming the template in
                                ' Textos.Plantillas moves both steps together.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarArtículos)

                                Dim Excel As New Excel

                                Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                ' The completion handler opens this single path with Process.Start
                                ' when the file exists.
                                args.Resultado = Path

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Vacío))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                            ' The kits import reads the article and quantity columns of this
                            ' workbook in its row filter, and the factor and unit columns on each
                            ' counted row. It checks none of them for existence first.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVKIT.ToString

                                Consulta = Textos.Inventarios.Kits.ConsultarAdvanceIntelligent

                                Using Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                                    Using Comando As New MySqlDataAdapter(Consulta, Conexión)

                                        Try

                                            ' Nothing here checks how many rows came back, so an
                                            ' empty result still goes to Exportar.
                                            Comando.Fill(Informacion)

                                        Catch ex As MySqlException

                                            Throw ex

                                        Catch ex As Exception

                                            Throw ex

                                        End Try

                                    End Using

                                End Using

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                ' The kits template path. The TOOLINTINVKIT import reads the
                                ' workbook back from this same combination.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarKits)

                                Dim Excel As New Excel

                                Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                args.Resultado = Path

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Vacío))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                            ' For every row, the prices import reads Codigo, Artículo and Nivel
                            ' from this workbook and converts Codigo and Nivel to numbers.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVPRE.ToString

                                Consulta = Textos.Inventarios.Precios.ConsultarAdvanceIntelligent

                                Using Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                                    Using Comando As New MySqlDataAdapter(Consulta, Conexión)

                                        Try

                                            Comando.Fill(Informacion)

                                        Catch ex As MySqlException

                                            Throw ex

                                        Catch ex As Exception

                                            Throw ex

                                        End Try

                                    End Using

                                End Using

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                ' The prices template, which the TOOLINTINVPRE import reads back
                                ' from the same path.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarPrecios)

                                Dim Excel As New Excel

                                Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                args.Resultado = Path

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Vacío))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                            ' The levels import needs the component, article, minimum, maximum and
                            ' order columns of this workbook, and converts the last three to
                            ' numbers.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVNIV.ToString

                                Consulta = Textos.Inventarios.Niveles.ConsultarAdvanceIntelligent

                                Using Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                                    Using Comando As New MySqlDataAdapter(Consulta, Conexión)

                                        Try

                                            Comando.Fill(Informacion)

                                        Catch ex As MySqlException

                                            Throw ex

                                        Catch ex As Exception

                                            Throw ex

                                        End Try

                                    End Using

                                End Using

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                ' The levels template, which the TOOLINTINVNIV import reads back.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarNiveles)

                                Dim Excel As New Excel

                                Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                args.Resultado = Path

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Vacío))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                            ' Movements export three workbooks (documents, lines and series) from
                            ' three separate queries.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVMOV.ToString

                                ' Collects the workbook paths in the order they are written.
                                Dim Libros As New List(Of String)
                                Consulta = Textos.Inventarios.Movimientos.ConsultarAdvanceIntelligent

                                ' Declared outside the Try so the Catch blocks can dispose
                                ' whichever adapter and connection were assigned last.
                                Dim Conexión As New MySqlConnection
                                ' Both variables start as real instances, not Nothing, and are
                                ' only ever replaced by new instances. The IsNot Nothing checks in
                                ' the Catch blocks below are therefore always true.
                                Dim Comando As New MySqlDataAdapter

                                ' If any of the three queries or exports fails, the rest are not
                                ' run. Workbooks already written stay on disk, and Resultado is
                                ' not assigned, because that happens only after the third export.
                                Try

                                    'Documentos del Tipo de Movimiento
                                    Consulta = Textos.Inventarios.Documentos.ConsultarAdvanceIntelligent

                                    ' Each of the three queries gets its own connection from the
                                    ' global connection string, and the variable is overwritten
                                    ' before each one.
                                    Conexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                    Comando = New MySqlDataAdapter(Consulta, Conexión)

                                    ' The documents query fills the table created at the top of
                                    ' the export branch, which is still empty at this point.
                                    Comando.Fill(Informacion)

                                    ' Disposed explicitly because these are not in Using blocks.
                                    ' The next query creates new instances.
                                    Comando.Dispose()
                                    Conexión.Dispose()

                                    ' The same export message is set before each of the three
                                    ' workbooks, so the label does not show which one is being
                                    ' written.
                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    ' This export names its first workbook with
                                    ' Textos.Plantillas.ExportarMovimientos. The import derives
                                    ' all three paths from Textos.Inventarios.ExportarMovimientos
                                    ' by text replacement. The two sets of constants must lead to
                                    ' the same file names, or the import reports the file as
                                    ' missing.
                                    Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarMovimientos)

                                    ' The path is recorded before the export runs, but the list
                                    ' reaches Resultado only after all three exports succeed.
                                    Libros.Add(Path)

                                    ' As in the single-workbook routines, an exporter object is
                                    ' created for this workbook. The next two workbooks assign new
                                    ' ones to the same variable.
                                    Dim Excel As New Excel

                                    Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                    'Artículos del Tipo de Movimiento
                                    Consulta = Textos.Inventarios.Documentos.Renglones.Consultar

                                    Conexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                    Comando = New MySqlDataAdapter(Consulta, Conexión)
                                    ' A new table is used for each query, because Fill appends to
                                    ' an existing table and would mix these rows with the previous
                                    ' query's columns.
                                    Informacion = New DataTable

                                    ' The lines query fills the new table, so this workbook holds
                                    ' only the lines result set.
                                    Comando.Fill(Informacion)

                                    Comando.Dispose()
                                    Conexión.Dispose()

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    ' The completion handler opens the paths in the order they
                                    ' were added, so the lines workbook is opened second.
                                    Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarMovimientos_Renglones)

                                    Libros.Add(Path)

                                    Excel = New Excel

                                    Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                    'Series
                                    Consulta = Textos.Inventarios.Documentos.Series.ConsultarAdvanceIntelligent

                                    Conexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                    Comando = New MySqlDataAdapter(Consulta, Conexión)
                                    Informacion = New DataTable

                                    Comando.Fill(Informacion)

                                    Comando.Dispose()
                                    Conexión.Dispose()

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    ' The third and last path. Once it is added and exported,
                                    ' Libros holds all three entries.
                                    Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarMovimientos_Series)

                                    Libros.Add(Path)

                                    Excel = New Excel

                                    Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                    ' Resultado holds the three workbook paths in the order
                                    ' documents, lines, series.
                                    args.Resultado = Libros

                                Catch ex As MySqlException

                                    ' Dispose may run again on an object already disposed after a
                                    ' successful step, which repeated Dispose calls allow.
                                    If Comando IsNot Nothing Then Comando.Dispose()
                                    If Conexión IsNot Nothing Then Conexión.Dispose()

                                    ' Rethrown after disposal so the outer Catch records it. Other
                                    ' exception types follow the same path below.
                                    Throw ex

                                Catch ex As Exception

                                    If Comando IsNot Nothing Then Comando.Dispose()
                                    If Conexión IsNot Nothing Then Conexión.Dispose()

                                    Throw ex

                                End Try

                                ' Reached only on success, because both Catch blocks rethrow.
                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Vacío))
                                ' Clears the label once all three workbooks have been written.
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                            ' The suppliers query comes from Textos.Cargador.Compras. The
                            ' TOOLINTCOMPRO import reads the resulting workbook back and uses its
                            ' supplier column as the key.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTCOMPRO.ToString

                                Consulta = Textos.Cargador.Compras.ConsultarProveedores

                                Using Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                                    Using Comando As New MySqlDataAdapter(Consulta, Conexión)

                                        Try

                                            Comando.Fill(Informacion)

                                        Catch ex As MySqlException

                                            Throw ex

                                        Catch ex As Exception

                                            Throw ex

                                        End Try

                                    End Using

                                End Using

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                ' The suppliers template path, the same one the TOOLINTCOMPRO
                                ' import combines.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarCompras)

                                Dim Excel As New Excel

                                Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                args.Resultado = Path

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Vacío))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                            ' Mirrors the suppliers export with the customers query and template.
                            ' The TOOLINTVENCLI import keys its rows on the customer column of
                            ' this workbook.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTVENCLI.ToString

                                Consulta = Textos.Cargador.Ventas.ConsultarClientes

                                Using Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                                    Using Comando As New MySqlDataAdapter(Consulta, Conexión)

                                        Try

                                            Comando.Fill(Informacion)

                                        Catch ex As MySqlException

                                            Throw ex

                                        Catch ex As Exception

                                            Throw ex

                                        End Try

                                    End Using

                                End Using

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ExportandoDatosAExcel))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                ' The customers template path, which the TOOLINTVENCLI import
                                ' reads back.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarClientes)

                                Dim Excel As New Excel

                                Excel.Exportar(Excel.TipoExportaciónEnum.DataTable, Informacion, Textos.Plantillas.ExportarClasificacionesHoja, Path, False)

                                args.Resultado = Path

                                Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Vacío))
                                Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                        End Select

                    ' Each save case checks that its workbook exists and reads the whole sheet
                    ' into memory. It then writes the rows in batches of 100 per transaction, each
                    ' row trying one statement and falling back to a second when the first affects
                    ' no row.
                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación

                        ' Path is set per routine. A missing workbook produces an exception whose
                        ' message ends with this path.
                        Dim Path As String = Textos.Vacío

                        ' Routines are matched by enum name as in the export branch, so each
                        ' import case reads the workbook written by the export case of the same
                        ' member.
                        Select Case RutinaEspecial

                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVCLF.ToString

                                ' The same path the export for this routine writes to.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarClasificaciones)

                                ' A missing workbook raises an exception naming the path, which is
                                ' stored in args by the outer Catch.
                                If File.Exists(Path) Then

                                    ' The opening message is shown before the OLE DB connection
                                    ' reads the workbook.
                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Plantillas.AbriendoPorFavorEspera))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    ' The path is placed between the two connection-string parts
                                    ' as it is.
                                    Dim Conexión_IMP As String = Textos.ODBC.OLEDB & Path & Textos.ODBC.OLEDB2

                                    ' The connection is never opened explicitly. The adapter's
                                    ' Fill opens it, reads the sheet and closes it again, as
                                    ' DataAdapter.Fill does with a closed connection.
                                    Dim OleConnection As New OleDb.OleDbConnection(Conexión_IMP) : Using OleConnection

                                        ' Created outside the Try so the Finally can dispose it on
                                        ' every path. It stays closed while the sheet is read and
                                        ' is opened only after the workbook has been loaded.
                                        Dim MySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                        ' Stays Nothing until the first BeginTransaction. A
                                        ' failure while reading the workbook, or while opening the
                                        ' connection, therefore skips the Rollback in both Catch
                                        ' blocks.
                                        Dim MySqlTransaction As MySqlTransaction = Nothing
                                        ' Holds only the current row's command, and each row
                                        ' assigns a new one.
                                        Dim MySqlCommand As MySqlCommand = Nothing

                                        ' This Try covers reading the workbook and writing every
                                        ' row. Its Catch blocks roll back the open batch, and its
                                        ' Finally disposes the MySQL connection.
                                        Try

                                            Dim OleAdapter As OleDb.OleDbDataAdapter = Nothing
                                            Dim Libro As DataSet = Nothing

                                            ' The columns below are looked up by header text
                                            ' through Fila.Item. A header name missing from the
                                            ' sheet makes the first lookup throw
                                            ' ArgumentException.
                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            Libro = New DataSet

                                            ' The sheet is loaded as the first table of Libro,
                                            ' which every later step reads through Tables(0).
                                            OleAdapter.Fill(Libro, Textos.Clasificaciones.NombreHoja)

                                            ' The workbook is closed before the database loop, so
                                            ' the file is not held open while rows are written.
                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            ' Counts rows written in the current transaction, not
                                            ' in the whole sheet.
                                            Dim Contador As Integer = 0

                                            ' A transaction needs an open connection, so the
                                            ' connection is opened explicitly here. Disposing it
                                            ' in the Finally closes it.
                                            MySqlConnection.Open()

                                            ' The first batch's transaction. Each command created
                                            ' in the loop is bound to whichever transaction this
                                            ' variable holds at that moment.
                                            MySqlTransaction = MySqlConnection.BeginTransaction

                                            ' Rows are processed in sheet order from the in-memory
                                            ' table, so the workbook file is no longer needed
                                            ' during the loop.
                                            For Each Fila As DataRow In Libro.Tables(0).Rows

                                                ' A row whose code is blank or only spaces is
                                                ' skipped and not counted toward the batch.
                                                If Fila.Item(Textos.Clasificaciones.Clasificación).ToString.ToUpper().Trim <> Textos.Vacío Then

                                                    ' Incremented before the write, so the commit check
                                                    ' below sees a count that includes this row.
                                                    Contador += 1

                                                    ' Invoke waits for the UI thread, so the lambda
                                                    ' reads the current Fila before the loop moves on.
                                                    ' The name is shown upper-cased but not trimmed.
                                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.Grabando & Fila.Item(Textos.Clasificaciones.Nombre).ToString.ToUpper() & Textos.Productividad.ProtegerSQL))
                                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                                    ' The first statement tried for every classification
                                                    ' row. GrabarEnActualizar is the fallback.
                                                    Dim Consulta As String = Textos.Inventarios.Clasificaciones.Grabar

                                                    ' A new command is created for each row and bound to
                                                    ' the current transaction. After a batch commit, the
                                                    ' variable holds the new transaction, which the next
                                                    ' row's command picks up.
                                                    MySqlCommand = New MySqlCommand(Consulta, MySqlConnection, MySqlTransaction)

                                                    MySqlCommand.Parameters.Clear()

                                                    ' Codes are upper-cased and trimmed, so " abc " and
                                                    ' "ABC" address the same row.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Codigo, Fila.Item(Textos.Clasificaciones.Clasificación).ToString.ToUpper.Trim())
                                                    ' The name is upper-cased and trimmed the same way
                                                    ' as the code before it is bound.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Nombre, Fila.Item(Textos.Clasificaciones.Nombre).ToString.ToUpper.Trim())
                                                    ' CInt rounds half to even (2.5 becomes 2) and
                                                    ' throws on blank or non-numeric text, which ends
                                                    ' the import and rolls back the open batch.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Nivel, CInt(Fila.Item(Textos.Clasificaciones.Nivel).ToString))
                                                    ' A blank Filtrado cell throws. True/False text and
                                                    ' numbers are accepted, with 0 as False.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Filtrado, CBool(Fila.Item(Textos.Clasificaciones.Filtrado).ToString))
                                                    ' When the first statement affects no row, the same
                                                    ' command is reused with the second statement's text
                                                    ' and the same parameters.
                                                    If MySqlCommand.ExecuteNonQuery = 0 Then
                                                        ' The fallback's affected-row count is not read, so
                                                        ' the row counts toward the batch whatever the
                                                        ' second statement returns.
                                                        Consulta = Textos.Inventarios.Clasificaciones.GrabarEnActualizar
                                                        MySqlCommand.CommandText = Consulta
                                                        MySqlCommand.ExecuteNonQuery()
                                                    End If

                                                    ' Every 100 counted rows the open transaction is
                                                    ' committed and a new one is begun, so a failure
                                                    ' keeps earlier batches. Example: with 250 non-blank
                                                    ' rows and an error on row 230, rows 1–200 stay
                                                    ' saved and only rows 201–229 are rolled back.
                                                    ' Skipped blank rows do not count toward the 100.
                                                    If Contador = 100 Then
                                                        MySqlTransaction.Commit()
                                                        Contador = 0
                                                        MySqlTransaction = MySqlConnection.BeginTransaction
                                                    End If

                                                End If

                                            Next

                                            ' Commits the final partial batch, for example the
                                            ' last 50 of 250 rows. With zero counted rows, or an
                                            ' exact multiple of 100, this commits an empty
                                            ' transaction.
                                            MySqlTransaction.Commit()

                                            ' Set only after the final commit succeeds. LabelInfo
                                            ' keeps this text, and the completion handler reports
                                            ' success through its notification instead.
                                            Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ProcesoExitoso))

                                        Catch ex As MySqlException

                                            ' Undoes only the batch still open. Batches already
                                            ' committed stay in the database.
                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            ' Rethrown after the rollback, so the outer Catch
                                            ' records it as a MySqlException and the completion
                                            ' handler reports it with its database error message.
                                            Throw ex

                                        Catch ex As Exception

                                            ' Conversion errors from CInt or CBool, and
                                            ' missing-column errors, land here and also roll back
                                            ' the open batch.
                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Finally

                                            ' Runs after any Rollback in the Catch blocks, so the
                                            ' connection is disposed only once the transaction has
                                            ' been dealt with.
                                            MySqlConnection.Dispose()

                                        End Try

                                    End Using

                                Else

                                    ' Raised inside the outer Try, so it is stored in args like
                                    ' any other failure. The completion handler shows it as an
                                    ' application error, not a database error.
                                    Throw New Exception(Textos.ODBC.ArchivoInexistente & Path)

                                End If

                            ' The items import updates only the columns present in the sheet, and
                            ' falls back to an insert that uses default values for any missing
                            ' column.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVART.ToString

                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarArtículos)

                                If File.Exists(Path) Then

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Plantillas.AbriendoPorFavorEspera))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    Dim Conexión_IMP As String = Textos.ODBC.OLEDB & Path & Textos.ODBC.OLEDB2

                                    Dim OleConnection As New OleDb.OleDbConnection(Conexión_IMP) : Using OleConnection

                                        Dim MySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                        Dim MySqlTransaction As MySqlTransaction = Nothing
                                        Dim MySqlCommand As MySqlCommand = Nothing

                                        Try

                                            Dim OleAdapter As OleDb.OleDbDataAdapter = Nothing
                                            Dim Libro As DataSet = Nothing

                                            ' The same sheet query and table name are used as in
                                            ' every other import.
                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            Libro = New DataSet

                                            OleAdapter.Fill(Libro, Textos.Clasificaciones.NombreHoja)

                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            ' Collects the SET fragments for the columns found in
                                            ' the sheet, and stays empty when no header matches.
                                            Dim ParámetrosGrabar As String = Textos.Vacío

                                            ' Builds the SET fragment list from the headers
                                            ' present in the sheet, so only columns that exist are
                                            ' updated. Headers are compared lower-cased, so the
                                            ' Textos.Artículos names must be lower-case to match.
                                            ' The code column is the key and adds nothing. Unknown
                                            ' headers are ignored.
                                            For Each Columna As DataColumn In Libro.Tables(0).Columns

                                                ' Fragments are appended in the sheet's column
                                                ' order, not in the order of these cases.
                                                Select Case Columna.ColumnName.ToLower

                                                    Case Textos.Artículos.Código

                                                    Case Textos.Artículos.Unidad
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarUnidad

                                                    Case Textos.Artículos.Nombre
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarNombre

                                                    Case Textos.Artículos.Alterno
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarAlterno

                                                    Case Textos.Artículos.CodigoBarras
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarCodigoBarras

                                                    Case Textos.Artículos.CantidadMínima
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarCantidadMínima

                                                    Case Textos.Artículos.CantidadMáxima
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarCantidadMáxima

                                                    Case Textos.Artículos.FactorVenta
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarFactorVenta

                                                    Case Textos.Artículos.FactorCompra
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarFactorCompra

                                                    Case Textos.Artículos.Stockeable
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarStockeable

                                                    Case Textos.Artículos.Consignable
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarConsignable

                                                    Case Textos.Artículos.Suspendido
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarSuspendido

                                                    Case Textos.Artículos.UnidadCompra
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarUnidadCompra

                                                    Case Textos.Artículos.Clasificación
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarClasificación

                                                    Case Textos.Artículos.ClasificaciónCodigoBarras
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarClasificaciónCodigoBarras

                                                    Case Textos.Artículos.Fabricante
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarFabricante

                                                    Case Textos.Artículos.Kit
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarKit

                                                    Case Textos.Artículos.Servicio
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarServicio

                                                    Case Textos.Artículos.Paquete
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarPaquete

                                                    Case Textos.Artículos.Peso
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarPeso

                                                    Case Textos.Artículos.PlazoAviso
                                                        ParámetrosGrabar &= Textos.Artículos.ActualizarPlazoAviso

                                                    Case Else

                                                        'No hace nada

                                                End Select

                                            Next

                                            ' Drops one trailing character from the joined
                                            ' fragments, so each fragment must end with exactly
                                            ' one separator character. With no recognised column
                                            ' the string stays empty and nothing is cut.
                                            If ParámetrosGrabar <> Textos.Vacío Then ParámetrosGrabar = ParámetrosGrabar.Substring(0, ParámetrosGrabar.Length - 1)

                                            ' The same batch counter as in the classifications
                                            ' import: rows written since the last commit.
                                            Dim Contador As Integer = 0

                                            MySqlConnection.Open()

                                            MySqlTransaction = MySqlConnection.BeginTransaction

                                            ' Rows are read from the first table of Libro, the
                                            ' sheet loaded above.
                                            For Each Fila As DataRow In Libro.Tables(0).Rows

                                                ' A row without a code is skipped and not counted.
                                                If Fila.Item(Textos.Artículos.Código).ToString.ToUpper().Trim <> Textos.Vacío Then

                                                    Contador += 1

                                                    ' The label shows the name when that column exists,
                                                    ' otherwise the code.
                                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Artículos.Grabando & If(Libro.Tables(0).Columns.Contains(Textos.Artículos.Nombre), Fila.Item(Textos.Artículos.Nombre).ToString.ToUpper, Fila.Item(Textos.Artículos.Código).ToString.ToUpper) & Textos.Productividad.ProtegerSQL))
                                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                                    ' The statement text is rebuilt for each row but is
                                                    ' the same for the whole sheet, since the fragment
                                                    ' list depends only on the headers.
                                                    Dim Consulta As String = Textos.Inventarios.Artículos.UpdateCommand & ParámetrosGrabar & Textos.Inventarios.Artículos.UpdateCommand2

                                                    ' A new command for each row, bound to the current
                                                    ' batch's transaction.
                                                    MySqlCommand = New MySqlCommand(Consulta, MySqlConnection, MySqlTransaction)

                                                    MySqlCommand.Parameters.Clear()

                                                    ' The code is the key for both statements,
                                                    ' upper-cased and trimmed.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Codigo, Fila.Item(Textos.Artículos.Código).ToString.ToUpper.Trim())
                                                    ' Every parameter is bound whether or not its column
                                                    ' exists, using fixed defaults when it is missing.
                                                    ' The insert reuses these values, so a new item gets
                                                    ' them. Example: a sheet with only code and name
                                                    ' updates just the name, but a new code is inserted
                                                    ' with minimum 1, maximum 0, sale and purchase
                                                    ' factors 2, Consignable True, and Stockeable,
                                                    ' Suspendido, Kit and Servicio False.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroUnidad, If(Fila.Table.Columns.Contains(Textos.Artículos.Unidad), Fila.Item(Textos.Artículos.Unidad).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Nombre, If(Fila.Table.Columns.Contains(Textos.Artículos.Nombre), Fila.Item(Textos.Artículos.Nombre).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroAlterno, If(Fila.Table.Columns.Contains(Textos.Artículos.Alterno), Fila.Item(Textos.Artículos.Alterno).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroCodigoBarras, If(Fila.Table.Columns.Contains(Textos.Artículos.CodigoBarras), Fila.Item(Textos.Artículos.CodigoBarras).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    ' CDec parses the text with the current culture's
                                                    ' separators. A blank cell in an existing column
                                                    ' throws rather than taking the default.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroCantidadMínima, If(Fila.Table.Columns.Contains(Textos.Artículos.CantidadMínima), CDec(Fila.Item(Textos.Artículos.CantidadMínima).ToString), 1D))
                                                    ' Example: with a minimum column holding 5 and no
                                                    ' maximum column, the two quantity parameters are
                                                    ' bound as 5 and 0.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroCantidadMáxima, If(Fila.Table.Columns.Contains(Textos.Artículos.CantidadMáxima), CDec(Fila.Item(Textos.Artículos.CantidadMáxima).ToString), 0D))
                                                    'CSNG  no sirve para obtener números con decimales de dos
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroFactorVenta, If(Fila.Table.Columns.Contains(Textos.Artículos.FactorVenta), CDec(Fila.Item(Textos.Artículos.FactorVenta).ToString), 2D))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroFactorCompra, If(Fila.Table.Columns.Contains(Textos.Artículos.FactorCompra), CDec(Fila.Item(Textos.Artículos.FactorCompra).ToString), 2D))
                                                    ' CBool accepts True/False text in any case and
                                                    ' numeric text, where 0 is False and any other
                                                    ' number True. Blank or other words throw.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroStockeable, If(Fila.Table.Columns.Contains(Textos.Artículos.Stockeable), CBool(Fila.Item(Textos.Artículos.Stockeable).ToString), False))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroConsignable, If(Fila.Table.Columns.Contains(Textos.Artículos.Consignable), CBool(Fila.Item(Textos.Artículos.Consignable).ToString), True))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroSuspendido, If(Fila.Table.Columns.Contains(Textos.Artículos.Suspendido), CBool(Fila.Item(Textos.Artículos.Suspendido).ToString), False))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroUnidadCompra, If(Fila.Table.Columns.Contains(Textos.Artículos.UnidadCompra), Fila.Item(Textos.Artículos.UnidadCompra).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroClasificación, If(Fila.Table.Columns.Contains(Textos.Artículos.Clasificación), Fila.Item(Textos.Artículos.Clasificación).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroClasificaciónCodigoBarras, If(Fila.Table.Columns.Contains(Textos.Artículos.ClasificaciónCodigoBarras), Fila.Item(Textos.Artículos.ClasificaciónCodigoBarras).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroFabricante, If(Fila.Table.Columns.Contains(Textos.Artículos.Fabricante), Fila.Item(Textos.Artículos.Fabricante).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroKit, If(Fila.Table.Columns.Contains(Textos.Artículos.Kit), CBool(Fila.Item(Textos.Artículos.Kit).ToString), False))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroServicio, If(Fila.Table.Columns.Contains(Textos.Artículos.Servicio), CBool(Fila.Item(Textos.Artículos.Servicio).ToString), False))
                                                    ' CInt rounds fractional text half to even, so 2.5
                                                    ' becomes 2 and 3.5 becomes 4.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroPaquete, If(Fila.Table.Columns.Contains(Textos.Artículos.Paquete), CInt(Fila.Item(Textos.Artículos.Paquete).ToString), 0))
                                                    ' Weight is parsed as Decimal with the current
                                                    ' culture, and a missing column binds 0.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroPeso, If(Fila.Table.Columns.Contains(Textos.Artículos.Peso), CDec(Fila.Item(Textos.Artículos.Peso).ToString), 0D))
                                                    ' The warning period is rounded to an integer like
                                                    ' the package size, and a missing column binds 0.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Artículos.ParámetroPlazoAviso, If(Fila.Table.Columns.Contains(Textos.Artículos.PlazoAviso), CInt(Fila.Item(Textos.Artículos.PlazoAviso).ToString), 0))
                                                    ' The update runs first, and the insert runs only
                                                    ' when no row was counted. Both statements reuse the
                                                    ' parameters already bound above. Connector/NET
                                                    ' counts matched rows unless the connection string
                                                    ' sets UseAffectedRows=true. In that case an update
                                                    ' that changes nothing returns 0 and the insert also
                                                    ' runs.
                                                    If MySqlCommand.ExecuteNonQuery() = 0 Then
                                                        Consulta = Textos.Inventarios.Artículos.InsertCommand
                                                        MySqlCommand.CommandText = Consulta
                                                        MySqlCommand.ExecuteNonQuery()
                                                    End If

                                                    If Contador = 100 Then
                                                        MySqlTransaction.Commit()
                                                        Contador = 0
                                                        MySqlTransaction = MySqlConnection.BeginTransaction
                                                    End If

                                                End If

                                            Next

                                            ' Commits the last batch, which covers every row when
                                            ' the sheet has fewer than 100 counted rows.
                                            MySqlTransaction.Commit()

                                            Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ProcesoExitoso))

                                        Catch ex As MySqlException

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Catch ex As Exception

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Finally

                                            MySqlConnection.Dispose()

                                        End Try

                                    End Using

                                Else

                                    ' The message names the items workbook path that was checked.
                                    Throw New Exception(Textos.ODBC.ArchivoInexistente & Path)

                                End If

                            ' For every counted row, the kits import binds article, quantity,
                            ' factor and unit. Only the factor and unit headers add SET fragments.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVKIT.ToString

                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarKits)

                                If File.Exists(Path) Then

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Plantillas.AbriendoPorFavorEspera))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    Dim Conexión_IMP As String = Textos.ODBC.OLEDB & Path & Textos.ODBC.OLEDB2

                                    Dim OleConnection As New OleDb.OleDbConnection(Conexión_IMP) : Using OleConnection

                                        Dim MySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                        Dim MySqlTransaction As MySqlTransaction = Nothing
                                        Dim MySqlCommand As MySqlCommand = Nothing

                                        Try

                                            Dim OleAdapter As OleDb.OleDbDataAdapter = Nothing
                                            Dim Libro As DataSet = Nothing

                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            Libro = New DataSet

                                            OleAdapter.Fill(Libro, Textos.Clasificaciones.NombreHoja)

                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            Dim ParámetrosGrabar As String = Textos.Vacío

                                            For Each Columna As DataColumn In Libro.Tables(0).Columns

                                                Select Case Columna.ColumnName.ToLower

                                                    ' The article and quantity columns add no SET
                                                    ' fragment. Both are always bound as parameters
                                                    ' below.
                                                    Case Textos.Kits.Artículos.NombreHoja, Textos.Kits.Artículos.Cantidad

                                                    Case Textos.Kits.Artículos.FactorDeConversión
                                                        ParámetrosGrabar &= Textos.Kits.Artículos.ActualizarFactorDeConversión

                                                    Case Textos.Kits.Artículos.Unidad
                                                        ParámetrosGrabar &= Textos.Kits.Artículos.ActualizarUnidad

                                                    Case Else

                                                        'No hace nada

                                                End Select

                                            Next

                                            ' Removes the final separator. If neither factor nor
                                            ' unit is a header, the update text is built from the
                                            ' two fixed parts alone.
                                            If ParámetrosGrabar <> Textos.Vacío Then ParámetrosGrabar = ParámetrosGrabar.Substring(0, ParámetrosGrabar.Length - 1)

                                            Dim Contador As Integer = 0

                                            MySqlConnection.Open()

                                            MySqlTransaction = MySqlConnection.BeginTransaction

                                            For Each Fila As DataRow In Libro.Tables(0).Rows

                                                ' A kit row needs both the article and the quantity.
                                                ' If either is blank, the row is skipped and not
                                                ' counted.
                                                If Fila.Item(Textos.Kits.Artículos.NombreHoja).ToString.ToUpper().Trim <> Textos.Vacío AndAlso Fila.Item(Textos.Kits.Artículos.Cantidad).ToString.ToUpper().Trim <> Textos.Vacío Then

                                                    Contador += 1

                                                    ' The label shows the article being written,
                                                    ' upper-cased.
                                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Kits.Artículos.Grabando & Fila.Item(Textos.Kits.Artículos.NombreHoja).ToString.ToUpper & Textos.Productividad.ProtegerSQL))
                                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                                    ' Built from the fixed parts around the fragment
                                                    ' list, which is the same for every row of this
                                                    ' sheet.
                                                    Dim Consulta As String = Textos.Kits.Artículos.UpdateCommand & ParámetrosGrabar & Textos.Kits.Artículos.UpdateCommand2

                                                    MySqlCommand = New MySqlCommand(Consulta, MySqlConnection, MySqlTransaction)

                                                    MySqlCommand.Parameters.Clear()

                                                    ' The article is bound under the shared Artículo
                                                    ' parameter name, which the prices and levels
                                                    ' imports also use.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Artículo, Fila.Item(Textos.Kits.Artículos.NombreHoja).ToString.ToUpper.Trim())
                                                    ' Fractional quantities are rounded half to even, so
                                                    ' 2.5 is stored as 2 and 2.6 as 3.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Kits.Artículos.ParámetroCantidad, CInt(Fila.Item(Textos.Kits.Artículos.Cantidad).ToString.ToUpper.Trim()))
                                                    ' Factor and unit are read without a column check,
                                                    ' so a kits sheet without those columns throws on
                                                    ' its first counted row.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Kits.Artículos.ParámetroFactorDeConversión, CDec(Fila.Item(Textos.Kits.Artículos.FactorDeConversión).ToString.ToUpper.Trim()))
                                                    ' The unit is upper-cased and trimmed before
                                                    ' binding, as the article is.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Kits.Artículos.ParámetroUnidad, Fila.Item(Textos.Kits.Artículos.Unidad).ToString.ToUpper.Trim())
                                                    ' The update runs first, and the insert runs only
                                                    ' when the update reports no affected row.
                                                    If MySqlCommand.ExecuteNonQuery() = 0 Then
                                                        Consulta = Textos.Kits.Artículos.InsertCommand
                                                        MySqlCommand.CommandText = Consulta
                                                        MySqlCommand.ExecuteNonQuery()
                                                    End If

                                                    If Contador = 100 Then
                                                        MySqlTransaction.Commit()
                                                        Contador = 0
                                                        MySqlTransaction = MySqlConnection.BeginTransaction
                                                    End If

                                                End If

                                            Next

                                            MySqlTransaction.Commit()

                                            Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ProcesoExitoso))

                                        Catch ex As MySqlException

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Catch ex As Exception

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Finally

                                            MySqlConnection.Dispose()

                                        End Try

                                    End Using

                                Else

                                    Throw New Exception(Textos.ODBC.ArchivoInexistente & Path)

                                End If

                            ' The prices import has no header-driven SET list. It always runs the
                            ' same update and insert statements with three parameters.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVPRE.ToString

                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarPrecios)

                                If File.Exists(Path) Then

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Plantillas.AbriendoPorFavorEspera))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    Dim Conexión_IMP As String = Textos.ODBC.OLEDB & Path & Textos.ODBC.OLEDB2

                                    Dim OleConnection As New OleDb.OleDbConnection(Conexión_IMP) : Using OleConnection

                                        Dim MySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                        Dim MySqlTransaction As MySqlTransaction = Nothing
                                        Dim MySqlCommand As MySqlCommand = Nothing

                                        Try

                                            Dim OleAdapter As OleDb.OleDbDataAdapter = Nothing
                                            Dim Libro As DataSet = Nothing

                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            Libro = New DataSet

                                            OleAdapter.Fill(Libro, Textos.Clasificaciones.NombreHoja)

                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            Dim Contador As Integer = 0

                                            MySqlConnection.Open()

                                            MySqlTransaction = MySqlConnection.BeginTransaction

                                            For Each Fila As DataRow In Libro.Tables(0).Rows

                                                ' The Codigo cell is tested with CInt but stored
                                                ' with CDec, so the two can disagree. Example: 0.4
                                                ' rounds to 0 and the row is skipped, while 0.6
                                                ' rounds to 1 and is saved as 0.6. The CInt is
                                                ' evaluated before the article test, so a blank
                                                ' Codigo cell throws even when the whole row is
                                                ' blank, and the open batch is rolled back.
                                                If CInt(Fila.Item(Textos.Precios.Codigo).ToString) > 0 AndAlso Fila.Item(Textos.Precios.Artículo).ToString.ToUpper().Trim <> Textos.Vacío Then

                                                    Contador += 1

                                                    ' The label joins the level and the article with
                                                    ' Textos.Cotizaciones texts, read without trimming.
                                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Precios.Grabando & Fila.Item(Textos.Precios.Nivel).ToString.ToUpper & Textos.Cotizaciones.PreciosNivel & Fila.Item(Textos.Precios.Artículo).ToString.ToUpper & Textos.Cotizaciones.PreciosNivelFin))
                                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                                    ' Fixed update text. Unlike in the items and kits
                                                    ' imports, it does not depend on the sheet's
                                                    ' headers.
                                                    Dim Consulta As String = Textos.Inventarios.Precios.UpdateCommand

                                                    MySqlCommand = New MySqlCommand(Consulta, MySqlConnection, MySqlTransaction)

                                                    MySqlCommand.Parameters.Clear()

                                                    ' Nivel must fit a Short (−32768 to 32767),
                                                    ' otherwise OverflowException is thrown. Fractional
                                                    ' text is rounded.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Codigo, CShort(Fila.Item(Textos.Precios.Nivel).ToString))
                                                    ' The article is bound under the shared Artículo
                                                    ' parameter name, upper-cased and trimmed.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Artículo, Fila.Item(Textos.Precios.Artículo).ToString.ToUpper.Trim())
                                                    ' The parameter named by Textos.Precios.Minimo
                                                    ' receives the decimal value of the Codigo column,
                                                    ' the same cell tested at the row filter.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Precios.Minimo, CDec(Fila.Item(Textos.Precios.Codigo).ToString))
                                                    ' The update runs first, and the insert runs only
                                                    ' when no row was affected.
                                                    If MySqlCommand.ExecuteNonQuery() = 0 Then
                                                        Consulta = Textos.Inventarios.Precios.InsertCommand
                                                        MySqlCommand.CommandText = Consulta
                                                        MySqlCommand.ExecuteNonQuery()
                                                    End If

                                                    If Contador = 100 Then
                                                        MySqlTransaction.Commit()
                                                        Contador = 0
                                                        MySqlTransaction = MySqlConnection.BeginTransaction
                                                    End If

                                                End If

                                            Next

                                            MySqlTransaction.Commit()

                                            Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ProcesoExitoso))

                                        Catch ex As MySqlException

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Catch ex As Exception

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Finally

                                            MySqlConnection.Dispose()

                                        End Try

                                    End Using

                                Else

                                    ' The message names the prices workbook path that was checked.
                                    Throw New Exception(Textos.ODBC.ArchivoInexistente & Path)

                                End If

                            ' The levels import uses a fixed insert and update pair and binds
                            ' values read from each counted row, plus a constant purchase factor.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVNIV.ToString

                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarNiveles)

                                If File.Exists(Path) Then

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Plantillas.AbriendoPorFavorEspera))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    Dim Conexión_IMP As String = Textos.ODBC.OLEDB & Path & Textos.ODBC.OLEDB2

                                    Dim OleConnection As New OleDb.OleDbConnection(Conexión_IMP) : Using OleConnection

                                        Dim MySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                        Dim MySqlTransaction As MySqlTransaction = Nothing
                                        Dim MySqlCommand As MySqlCommand = Nothing

                                        Try

                                            Dim OleAdapter As OleDb.OleDbDataAdapter = Nothing
                                            Dim Libro As DataSet = Nothing

                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            Libro = New DataSet

                                            OleAdapter.Fill(Libro, Textos.Clasificaciones.NombreHoja)

                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            Dim Contador As Integer = 0

                                            MySqlConnection.Open()

                                            MySqlTransaction = MySqlConnection.BeginTransaction

                                            For Each Fila As DataRow In Libro.Tables(0).Rows

                                                ' Both the component and the article must be
                                                ' non-blank, or the row is skipped and not counted.
                                                If Fila.Item(Textos.Niveles.Componente).ToString.ToUpper().Trim <> Textos.Vacío AndAlso Fila.Item(Textos.Niveles.Articulo).ToString.ToUpper().Trim <> Textos.Vacío Then

                                                    Contador += 1

                                                    ' The label joins component and article with the
                                                    ' same Textos.Cotizaciones texts that the prices
                                                    ' import uses.
                                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Niveles.Grabando & Fila.Item(Textos.Niveles.Componente).ToString.ToUpper & Textos.Cotizaciones.PreciosNivel & Fila.Item(Textos.Niveles.Articulo).ToString.ToUpper & Textos.Cotizaciones.PreciosNivelFin))
                                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                                    ' Here the insert statement is tried first and the
                                                    ' update statement is the fallback, the reverse of
                                                    ' the items import.
                                                    Dim Consulta As String = Textos.Inventarios.Niveles.InsertCommand

                                                    MySqlCommand = New MySqlCommand(Consulta, MySqlConnection, MySqlTransaction)

                                                    MySqlCommand.Parameters.Clear()

                                                    ' The component is bound under the Componentes
                                                    ' parameter name, while the sheet column is read as
                                                    ' Componente.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Niveles.Componentes, Fila.Item(Textos.Niveles.Componente).ToString.ToUpper.Trim())
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Artículo, Fila.Item(Textos.Niveles.Articulo).ToString.ToUpper.Trim())
                                                    ' Minimum and maximum are required columns. A blank
                                                    ' cell throws.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Niveles.Minimo, CDec(Fila.Item(Textos.Niveles.ColumnaMinimo).ToString))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Niveles.Maximo, CDec(Fila.Item(Textos.Niveles.ColumnaMaximo).ToString))
                                                    ' FactorCompra is never read from the sheet; every
                                                    ' row gets Constantes.Uno.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Niveles.FactorCompra, CDec(Constantes.Uno))
                                                    ' The Orden column is bound as the Nivel parameter.
                                                    ' Fractional text is rounded.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Nivel, CInt(Fila.Item(Textos.Niveles.Orden).ToString))
                                                    ' The update statement runs only when the insert
                                                    ' reports no affected row.
                                                    If MySqlCommand.ExecuteNonQuery() = 0 Then
                                                        Consulta = Textos.Inventarios.Niveles.UpdateCommand
                                                        MySqlCommand.CommandText = Consulta
                                                        MySqlCommand.ExecuteNonQuery()
                                                    End If

                                                    If Contador = 100 Then
                                                        MySqlTransaction.Commit()
                                                        Contador = 0
                                                        MySqlTransaction = MySqlConnection.BeginTransaction
                                                    End If

                                                End If

                                            Next

                                            MySqlTransaction.Commit()

                                            Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ProcesoExitoso))

                                        Catch ex As MySqlException

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Catch ex As Exception

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Finally

                                            MySqlConnection.Dispose()

                                        End Try

                                    End Using

                                Else

                                    Throw New Exception(Textos.ODBC.ArchivoInexistente & Path)

                                End If

                            ' The movements import builds one document from three workbooks and
                            ' writes it in a single call, instead of writing row by row in
                            ' batches.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTINVMOV.ToString

                                ' The base path is never opened itself. It serves only as the
                                ' source of the three derived paths and appears in the
                                ' missing-file message.
                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Inventarios.ExportarMovimientos)

                                ' Each workbook path is derived by swapping the name fragment of
                                ' the base path. String.Replace changes every occurrence in the
                                ' whole path, folder names included, so the fragment must appear
                                ' only in the file name.
                                Dim PathDocumentos As String = Path.Replace(Textos.Inventarios.ExportarMovimientos_Nombre, Textos.Inventarios.ExportarMovimientos_Documentos)
                                Dim PathRenglones As String = Path.Replace(Textos.Inventarios.ExportarMovimientos_Nombre, Textos.Inventarios.ExportarMovimientos_Renglones)
                                Dim PathSeries As String = Path.Replace(Textos.Inventarios.ExportarMovimientos_Nombre, Textos.Inventarios.ExportarMovimientos_Series)

                                ' All three workbooks must exist. If any one is missing, none is
                                ' read and the exception below is raised.
                                If File.Exists(PathDocumentos) AndAlso File.Exists(PathRenglones) AndAlso File.Exists(PathSeries) Then

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Plantillas.AbriendoPorFavorEspera))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    ' The first connection string points at the documents
                                    ' workbook.
                                    Dim Conexión_IMP As String = Textos.ODBC.OLEDB & PathDocumentos & Textos.ODBC.OLEDB2

                                    ' The Using holds the documents connection. The lines and
                                    ' series connections are created and closed inside this block.
                                    Dim OleConnection As New OleDb.OleDbConnection(Conexión_IMP) : Using OleConnection

                                        Dim MySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                        Dim OleAdapter As OleDb.OleDbDataAdapter = Nothing
                                        ' One DataSet per workbook, so each sheet ends up as
                                        ' Tables(0) of its own set.
                                        Dim DataSetDocumentos As DataSet = Nothing
                                        Dim DataSetRenglones As DataSet = Nothing
                                        Dim DataSetSeries As DataSet = Nothing
                                        Dim Transacción As MySqlTransaction = Nothing

                                        ' Every failure in reading or converting the three
                                        ' workbooks, or in AddRecord, is rethrown from the Catch
                                        ' blocks to the outer Catch.
                                        Try

                                            ' The documents, lines and series workbooks are read
                                            ' in that order on one connection variable, and each
                                            ' is closed before the next is opened.
                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            DataSetDocumentos = New DataSet

                                            OleAdapter.Fill(DataSetDocumentos, Textos.Clasificaciones.NombreHoja)

                                            ' The documents workbook is closed before the lines
                                            ' workbook is opened.
                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            ' String.Concat joins the same three parts that &
                                            ' joined for the documents workbook, giving the lines
                                            ' connection string.
                                            Conexión_IMP = String.Concat(Textos.ODBC.OLEDB, PathRenglones, Textos.ODBC.OLEDB2)

                                            ' A new OLE DB connection for the lines workbook,
                                            ' filled and closed the same way as the first.
                                            OleConnection = New OleDb.OleDbConnection(Conexión_IMP)
                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            DataSetRenglones = New DataSet

                                            OleAdapter.Fill(DataSetRenglones, Textos.Clasificaciones.NombreHoja)

                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            ' The third connection string points at the series
                                            ' workbook.
                                            Conexión_IMP = String.Concat(Textos.ODBC.OLEDB, PathSeries, Textos.ODBC.OLEDB2)

                                            OleConnection = New OleDb.OleDbConnection(Conexión_IMP)
                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            DataSetSeries = New DataSet

                                            OleAdapter.Fill(DataSetSeries, Textos.Clasificaciones.NombreHoja)

                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            ' FillRecord loads the movement type record from the
                                            ' database, using a Where text built from the first
                                            ' documents row.
                                            Dim Tipo As Database.Módulos.Inventarios.Configuración.Movimientos.Registro = New Database.Módulos.Inventarios.Configuración.Movimientos.Registro
                                            ' The movement type comes only from the first row of
                                            ' the documents sheet, and any later rows are ignored.
                                            ' An empty sheet makes Rows(0) throw
                                            ' IndexOutOfRangeException. CInt limits what is joined
                                            ' into the Where text to an integer; a blank or
                                            ' non-numeric cell throws InvalidCastException.
                                            Tipo.FillRecord(New Parámetros With {.Where = Textos.Clasificaciones.ClasificaciónMarca & CInt(DataSetDocumentos.Tables(0).Rows(0).Item(Textos.Clasificaciones.TipoDeMovimiento).ToString)})
                                            ' The document header, filled below and written
                                            ' together with its lines and series by AddRecord.
                                            Dim Documento As New Database.Módulos.Inventarios.Documentos.Registro
                                            ' Double accumulator for the header amount, converted
                                            ' to Decimal once after the lines loop.
                                            Dim Importe As Double = 0
                                            ' Zero-based counter; its value plus one gives each
                                            ' line's number.
                                            Dim Renglón As Integer = 0

                                            With Documento
                                                ' The header's branch, type and folio are filled
                                                ' before the lines are built, because each line
                                                ' copies Documento.Sucursal.Código,
                                                ' Documento.Tipo.Código and Documento.Folio when it
                                                ' is created.
                                                EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                                                Tipo.Clonar(.Tipo)
                                                ' Every imported document gets the folio text from
                                                ' Textos.Inventarios.Folio, and each line copies it.
                                                .Folio = Textos.Inventarios.Folio
                                                ' The document date is the local time of the import,
                                                ' not a value from the sheet.
                                                .Fecha = Now
                                                ' The status comes from Constantes.EstatusActivo,
                                                ' not from the sheet.
                                                .Estatus = Constantes.EstatusActivo
                                                ' The concept is also read from the first documents
                                                ' row only, upper-cased and not trimmed.
                                                .Concepto = DataSetDocumentos.Tables(0).Rows(0).Item(Textos.Clasificaciones.Concepto).ToString.ToUpper
                                                With .Renglones()
                                                    ' Lines are numbered 1, 2, 3… in sheet order,
                                                    ' because each line takes Renglón + 1 and the
                                                    ' counter advances afterwards. There is no blank-row
                                                    ' check here: every row of the lines sheet becomes a
                                                    ' line, and a blank quantity, factor or amount cell
                                                    ' throws on conversion.
                                                    Renglón = 0
                                                    For Each Fila As DataRow In DataSetRenglones.Tables(0).Rows
                                                        ' Inside this initializer a leading dot refers to
                                                        ' the new line, not to Documento, which is why
                                                        ' branch, type and folio are read through Documento
                                                        ' by name. The assignments run left to right, so
                                                        ' FactorDeConversión must stay before
                                                        ' ImporteUnitario and ImporteUnitario before
                                                        ' ImporteTotal. If they were moved, the division
                                                        ' would use the default 0 and throw. Example: sheet
                                                        ' unit amount 120, factor 12 and quantity 24 give
                                                        ' ImporteUnitario 10 and ImporteTotal 240. A factor
                                                        ' of 0 makes the Double division infinite, or NaN
                                                        ' when the amount is also 0, and CDec then throws
                                                        ' OverflowException before anything is written.
                                                        .Add(New Database.Módulos.Inventarios.Documentos.Renglones.Registro With {.Sucursal = Documento.Sucursal.Código,
                                                                                                                                .Tipo = Documento.Tipo.Código,
                                                                                                                                .Folio = Documento.Folio,
                                                                                                                                .Renglón = Renglón + 1,
                                                                                                                                .Cantidad = CDec(Fila.Item(Textos.Inventarios.Movimientos.Renglones.Cantidad).ToString),
                                                                                                                                .Unidad = Fila.Item(Textos.Inventarios.Movimientos.Renglones.Unidad).ToString.ToUpper,
                                                                                                                                .FactorDeConversión = CDec(Fila.Item(Textos.Inventarios.Movimientos.Renglones.FactorDeConversión).ToString),
                                                                                                                                .Artículo = Fila.Item(Textos.Inventarios.Movimientos.Renglones.Artículo).ToString.ToUpper,
                                                                                                                                .Descripción = Fila.Item(Textos.Inventarios.Movimientos.Renglones.Descripción).ToString.ToUpper,
                                                                                                                                .ImporteUnitario = CDec(CDbl(Fila.Item(Textos.Inventarios.Movimientos.Renglones.ImporteUnitario).ToString) / .FactorDeConversión),
                                                                                                                                .ImporteTotal = .ImporteUnitario * .Cantidad})
                                                        ' The header total is summed in Double from the raw
                                                        ' sheet values, not from the Decimal ImporteTotal of
                                                        ' each line, so the header and the sum of the lines
                                                        ' can differ in the last decimal places. With the
                                                        ' same example this adds 120 × 24 / 12 = 240. The
                                                        ' sum is converted to Decimal once, after the loop.
                                                        Importe += CDbl(Fila.Item(Textos.Inventarios.Movimientos.Renglones.ImporteUnitario).ToString) * CDbl(CDec(Fila.Item(Textos.Inventarios.Movimientos.Renglones.Cantidad).ToString)) / CDbl(CDec(Fila.Item(Textos.Inventarios.Movimientos.Renglones.FactorDeConversión).ToString))
                                                        ' Advanced after the line is built, so the first
                                                        ' line gets number 1 and, after the loop, the
                                                        ' counter equals the number of lines.
                                                        Renglón += 1
                                                    Next
                                                End With
                                                ' Assigned after the loop, so the header amount
                                                ' covers every row of the lines sheet. Example: rows
                                                ' of 120 / 12 × 24 and 50 / 5 × 3 give 240 + 30 =
                                                ' 270.
                                                .Importe = CDec(Importe)
                                            End With

                                            ' Collects one series entry per row of the series
                                            ' sheet and is passed to AddRecord with the document.
                                            Dim Series As New List(Of Módulos.Inventarios.ListadoDeSeries)

                                            ' There is no blank-row check here either, so every
                                            ' row of the series sheet becomes an entry.
                                            For Each Fila As DataRow In DataSetSeries.Tables(0).Rows

                                                ' Each series row becomes its own entry holding a
                                                ' single serial, with Renglón fixed at 0 and no
                                                ' grouping by article. Three serials of one article
                                                ' therefore produce three entries.
                                                Dim _Series As New List(Of String)
                                                ' The serial is upper-cased but not trimmed.
                                                _Series.Add(Fila.Item(Textos.Inventarios.Movimientos.Series.Serie).ToString.ToUpper)
                                                ' The article of each entry is read from the series
                                                ' sheet and upper-cased, without trimming.
                                                Series.Add(New Módulos.Inventarios.ListadoDeSeries With {.Artículo = Fila.Item(Textos.Inventarios.Movimientos.Series.Artículo).ToString.ToUpper, .Renglón = 0, .Series = _Series})

                                            Next

                                            ' The document, its lines and the series are written
                                            ' by the record's own method, and only after all three
                                            ' workbooks have been read and converted. A conversion
                                            ' error in any sheet therefore stops the import before
                                            ' this call.
                                            Documento.AddRecord(Nothing, Series)

                                            ' Set after AddRecord returns, so the success message
                                            ' appears only once the document, its lines and its
                                            ' series have been written.
                                            Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ProcesoExitoso))

                                        Catch ex As MySqlException

                                            If Transacción IsNot Nothing Then Transacción.Rollback()

                                            Throw ex

                                        Catch ex As Exception

                                            If Transacción IsNot Nothing Then Transacción.Rollback()

                                            Throw ex

                                        End Try

                                    End Using

                                Else

                                    ' The message names only the base path, not which of the three
                                    ' workbooks was missing.
                                    Throw New Exception(Textos.ODBC.ArchivoInexistente & Path)

                                End If

                            ' The suppliers import updates only the columns present in the sheet,
                            ' keyed on the supplier code, and inserts when the update affects no
                            ' row.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTCOMPRO.ToString

                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarCompras)

                                If File.Exists(Path) Then

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Plantillas.AbriendoPorFavorEspera))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    Dim Conexión_IMP As String = Textos.ODBC.OLEDB & Path & Textos.ODBC.OLEDB2

                                    Dim OleConnection As New OleDb.OleDbConnection(Conexión_IMP) : Using OleConnection

                                        Dim MySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                        Dim MySqlTransaction As MySqlTransaction = Nothing
                                        Dim MySqlCommand As MySqlCommand = Nothing

                                        Try

                                            Dim OleAdapter As OleDb.OleDbDataAdapter = Nothing
                                            Dim Libro As DataSet = Nothing

                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            Libro = New DataSet

                                            OleAdapter.Fill(Libro, Textos.Clasificaciones.NombreHoja)

                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            Dim ParámetrosGrabar As String = Textos.Vacío

                                            For Each Columna As DataColumn In Libro.Tables(0).Columns

                                                Select Case Columna.ColumnName.ToLower

                                                    ' The supplier column is the key and adds no
                                                    ' fragment.
                                                    Case Textos.Compras.Proveedor

                                                    Case Textos.Compras.ACuentaDe
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarACuentaDe

                                                    Case Textos.Compras.Nombre
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarNombre

                                                    Case Textos.Compras.RazónSocial
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarRazónSocial

                                                    Case Textos.Compras.Calle
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarCalle

                                                    Case Textos.Compras.NumeroExterior
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarNumeroExterior

                                                    Case Textos.Compras.NumeroInterior
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarNumeroInterior

                                                    Case Textos.Compras.Colonia
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarColonia

                                                    Case Textos.Compras.CodigoPostal
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarCodigoPostal

                                                    Case Textos.Compras.Localidad
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarLocalidad

                                                    Case Textos.Compras.Municipio
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarMunicipio

                                                    Case Textos.Compras.Estado
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarEstado

                                                    Case Textos.Compras.Pais
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarPais

                                                    Case Textos.Compras.Telefonos
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarTelefonos

                                                    Case Textos.Compras.CorreoElectrónico
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarCorreoElectrónico

                                                    Case Textos.Compras.Referencia
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarReferencia

                                                    Case Textos.Compras.Plazo
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarPlazo

                                                    Case Textos.Compras.RegimenFiscal
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarRegimenFiscal

                                                    Case Textos.Compras.RutinaEspecial1
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarRutinaEspecial1

                                                    Case Textos.Compras.RutinaEspecial2
                                                        ParámetrosGrabar &= Textos.Compras.ActualizarRutinaEspecial2

                                                    Case Else

                                                        'No hace nada

                                                End Select

                                            Next

                                            ' Removes the last separator from the joined supplier
                                            ' fragments, as in the items import.
                                            If ParámetrosGrabar <> Textos.Vacío Then ParámetrosGrabar = ParámetrosGrabar.Substring(0, ParámetrosGrabar.Length - 1)

                                            Dim Contador As Integer = 0

                                            MySqlConnection.Open()

                                            MySqlTransaction = MySqlConnection.BeginTransaction

                                            For Each Fila As DataRow In Libro.Tables(0).Rows

                                                ' A row without a supplier code is skipped and not
                                                ' counted.
                                                If Fila.Item(Textos.Compras.Proveedor).ToString.ToUpper().Trim <> Textos.Vacío Then

                                                    Contador += 1

                                                    ' The progress label reads the Nombre column without
                                                    ' checking that it exists, so a sheet without it
                                                    ' throws even though the SET list treats Nombre as
                                                    ' optional.
                                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Compras.Grabando & Fila.Item(Textos.Compras.Nombre).ToString.ToUpper & Textos.Productividad.ProtegerSQL))
                                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                                    ' The update text is the suppliers' fixed parts
                                                    ' around the fragment list, unchanged from row to
                                                    ' row.
                                                    Dim Consulta As String = Textos.Compras.UpdateCommand & ParámetrosGrabar & Textos.Compras.UpdateCommand2

                                                    MySqlCommand = New MySqlCommand(Consulta, MySqlConnection, MySqlTransaction)

                                                    MySqlCommand.Parameters.Clear()

                                                    ' The supplier code is the key for both statements,
                                                    ' upper-cased and trimmed.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Codigo, Fila.Item(Textos.Compras.Proveedor).ToString.ToUpper.Trim())
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.ACuentaDe, If(Fila.Table.Columns.Contains(Textos.Compras.ACuentaDe), Fila.Item(Textos.Compras.ACuentaDe).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    ' The sheet's name column is bound under
                                                    ' NombreTercero, the parameter name shared with the
                                                    ' customers import.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.NombreTercero, If(Fila.Table.Columns.Contains(Textos.Compras.Nombre), Fila.Item(Textos.Compras.Nombre).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.RazónSocial, If(Fila.Table.Columns.Contains(Textos.Compras.RazónSocial), Fila.Item(Textos.Compras.RazónSocial).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Calle, If(Fila.Table.Columns.Contains(Textos.Compras.Calle), Fila.Item(Textos.Compras.Calle).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.NumeroExterior, If(Fila.Table.Columns.Contains(Textos.Compras.NumeroExterior), Fila.Item(Textos.Compras.NumeroExterior).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.NumeroInterior, If(Fila.Table.Columns.Contains(Textos.Compras.NumeroInterior), Fila.Item(Textos.Compras.NumeroInterior).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Colonia, If(Fila.Table.Columns.Contains(Textos.Compras.Colonia), Fila.Item(Textos.Compras.Colonia).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    ' The postal code is stored as an integer, so
                                                    ' leading zeros are lost: 01234 becomes 1234. A
                                                    ' blank cell in an existing column throws.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.CodigoPostal, If(Fila.Table.Columns.Contains(Textos.Compras.CodigoPostal), CInt(Fila.Item(Textos.Compras.CodigoPostal).ToString), 0))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Localidad, If(Fila.Table.Columns.Contains(Textos.Compras.Localidad), Fila.Item(Textos.Compras.Localidad).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Municipio, If(Fila.Table.Columns.Contains(Textos.Compras.Municipio), Fila.Item(Textos.Compras.Municipio).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Estado, If(Fila.Table.Columns.Contains(Textos.Compras.Estado), Fila.Item(Textos.Compras.Estado).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.País, If(Fila.Table.Columns.Contains(Textos.Compras.Pais), Fila.Item(Textos.Compras.Pais).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Teléfonos, If(Fila.Table.Columns.Contains(Textos.Compras.Telefonos), Fila.Item(Textos.Compras.Telefonos).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.CorreoElectrónico, If(Fila.Table.Columns.Contains(Textos.Compras.CorreoElectrónico), Fila.Item(Textos.Compras.CorreoElectrónico).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Referencia, If(Fila.Table.Columns.Contains(Textos.Compras.Referencia), Fila.Item(Textos.Compras.Referencia).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    ' The payment term is rounded to an integer. A
                                                    ' missing column binds 0, and a blank cell in an
                                                    ' existing column throws.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Plazo, If(Fila.Table.Columns.Contains(Textos.Compras.Plazo), CInt(Fila.Item(Textos.Compras.Plazo).ToString.ToUpper.Trim()), 0))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.RegimenFiscal, If(Fila.Table.Columns.Contains(Textos.Compras.RegimenFiscal), Fila.Item(Textos.Compras.RegimenFiscal).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    ' When the column is missing, the default is
                                                    ' NumerosDecimales rather than an empty string, and
                                                    ' the same holds for RutinaEspecial2.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.RutinaEspecial1, If(Fila.Table.Columns.Contains(Textos.Compras.RutinaEspecial1), Fila.Item(Textos.Compras.RutinaEspecial1).ToString.ToUpper.Trim(), NumerosDecimales))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.RutinaEspecial2, If(Fila.Table.Columns.Contains(Textos.Compras.RutinaEspecial2), Fila.Item(Textos.Compras.RutinaEspecial2).ToString.ToUpper.Trim(), NumerosDecimales))
                                                    ' The insert runs only when the update reports no
                                                    ' affected row, with the same parameters.
                                                    If MySqlCommand.ExecuteNonQuery() = 0 Then
                                                        Consulta = Textos.Compras.InsertCommand
                                                        MySqlCommand.CommandText = Consulta
                                                        MySqlCommand.ExecuteNonQuery()
                                                    End If

                                                    If Contador = 100 Then
                                                        MySqlTransaction.Commit()
                                                        Contador = 0
                                                        MySqlTransaction = MySqlConnection.BeginTransaction
                                                    End If

                                                End If

                                            Next

                                            MySqlTransaction.Commit()

                                            Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ProcesoExitoso))

                                        Catch ex As MySqlException

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Catch ex As Exception

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Finally

                                            MySqlConnection.Dispose()

                                        End Try

                                    End Using

                                Else

                                    ' The message names the suppliers workbook path.
                                    Throw New Exception(Textos.ODBC.ArchivoInexistente & Path)

                                End If

                            ' Follows the suppliers import, adding the price, credit limit,
                            ' discount and export columns to the SET list and the parameters.
                            Case Módulos.Aplicaciones.AplicacionesEnum.TOOLINTVENCLI.ToString

                                Path = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Textos.Plantillas.ExportarClientes)

                                If File.Exists(Path) Then

                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Plantillas.AbriendoPorFavorEspera))
                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                    Dim Conexión_IMP As String = Textos.ODBC.OLEDB & Path & Textos.ODBC.OLEDB2

                                    Dim OleConnection As New OleDb.OleDbConnection(Conexión_IMP) : Using OleConnection

                                        Dim MySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                                        Dim MySqlTransaction As MySqlTransaction = Nothing
                                        Dim MySqlCommand As MySqlCommand = Nothing

                                        Try

                                            Dim OleAdapter As OleDb.OleDbDataAdapter = Nothing
                                            Dim Libro As DataSet = Nothing

                                            OleAdapter = New OleDb.OleDbDataAdapter(Textos.Clasificaciones.ConsultarAdvanceIntelligent, OleConnection)

                                            Libro = New DataSet

                                            OleAdapter.Fill(Libro, Textos.Clasificaciones.NombreHoja)

                                            OleConnection.Close()
                                            OleConnection = Nothing

                                            Dim ParámetrosGrabar As String = Textos.Vacío

                                            For Each Columna As DataColumn In Libro.Tables(0).Columns

                                                Select Case Columna.ColumnName.ToLower

                                                    ' The customer column is the key and adds no
                                                    ' fragment.
                                                    Case Textos.Ventas.Cliente

                                                    Case Textos.Ventas.Nombre
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarNombre

                                                    Case Textos.Ventas.RazónSocial
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarRazónSocial

                                                    Case Textos.Ventas.Calle
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarCalle

                                                    Case Textos.Ventas.NumeroExterior
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarNumeroExterior

                                                    Case Textos.Ventas.NumeroInterior
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarNumeroInterior

                                                    Case Textos.Ventas.Colonia
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarColonia

                                                    Case Textos.Ventas.CódigoPostal
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarCódigoPostal

                                                    Case Textos.Ventas.Localidad
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarLocalidad

                                                    Case Textos.Ventas.Municipio
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarMunicipio

                                                    Case Textos.Ventas.Estado
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarEstado

                                                    Case Textos.Ventas.País
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarPaís

                                                    Case Textos.Ventas.Teléfonos
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarTeléfonos

                                                    Case Textos.Ventas.CorreoElectrónico
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarCorreoElectrónico

                                                    Case Textos.Ventas.Referencia
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarReferencia

                                                    Case Textos.Ventas.Plazo
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarPlazo

                                                    Case Textos.Ventas.RegimenFiscal
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarRegimenFiscal

                                                    Case Textos.Ventas.RutinaEspecial1
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarRutinaEspecial1

                                                    Case Textos.Ventas.RutinaEspecial2
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarRutinaEspecial2

                                                    Case Textos.Ventas.Precio
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarPrecio

                                                    Case Textos.Ventas.LimiteCredito
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarLimiteCredito

                                                    Case Textos.Ventas.Descuento
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarDescuento

                                                    Case Textos.Ventas.Exportacion
                                                        ParámetrosGrabar &= Textos.Ventas.ActualizarExportacion

                                                    Case Else

                                                        'No hace nada

                                                End Select

                                            Next

                                            ' Removes the final separator from the customer
                                            ' fragments.
                                            If ParámetrosGrabar <> Textos.Vacío Then ParámetrosGrabar = ParámetrosGrabar.Substring(0, ParámetrosGrabar.Length - 1)

                                            Dim Contador As Integer = 0

                                            MySqlConnection.Open()

                                            MySqlTransaction = MySqlConnection.BeginTransaction

                                            For Each Fila As DataRow In Libro.Tables(0).Rows

                                                ' A row without a customer code is skipped and not
                                                ' counted.
                                                If Fila.Item(Textos.Ventas.Cliente).ToString.ToUpper().Trim <> Textos.Vacío Then

                                                    Contador += 1

                                                    ' As with suppliers, the label needs a Nombre
                                                    ' column.
                                                    Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Ventas.Grabando & Fila.Item(Textos.Ventas.Nombre).ToString.ToUpper & Textos.Productividad.ProtegerSQL))
                                                    Me.Invoke(New Action(AddressOf LabelInfo.Refresh))

                                                    ' Built from the customers' fixed parts and the
                                                    ' fragment list.
                                                    Dim Consulta As String = Textos.Ventas.UpdateCommand & ParámetrosGrabar & Textos.Ventas.UpdateCommand2

                                                    MySqlCommand = New MySqlCommand(Consulta, MySqlConnection, MySqlTransaction)

                                                    MySqlCommand.Parameters.Clear()

                                                    ' The customer code is the key, upper-cased and
                                                    ' trimmed.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Codigo, Fila.Item(Textos.Ventas.Cliente).ToString.ToUpper.Trim())
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.NombreTercero, If(Fila.Table.Columns.Contains(Textos.Ventas.Nombre), Fila.Item(Textos.Ventas.Nombre).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.RazónSocial, If(Fila.Table.Columns.Contains(Textos.Ventas.RazónSocial), Fila.Item(Textos.Ventas.RazónSocial).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Calle, If(Fila.Table.Columns.Contains(Textos.Ventas.Calle), Fila.Item(Textos.Ventas.Calle).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.NumeroExterior, If(Fila.Table.Columns.Contains(Textos.Ventas.NumeroExterior), Fila.Item(Textos.Ventas.NumeroExterior).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.NumeroInterior, If(Fila.Table.Columns.Contains(Textos.Ventas.NumeroInterior), Fila.Item(Textos.Ventas.NumeroInterior).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Colonia, If(Fila.Table.Columns.Contains(Textos.Ventas.Colonia), Fila.Item(Textos.Ventas.Colonia).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    ' The customer postal code is converted with CInt
                                                    ' like the supplier one, and a missing column binds
                                                    ' 0.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.CodigoPostal, If(Fila.Table.Columns.Contains(Textos.Ventas.CódigoPostal), CInt(Fila.Item(Textos.Ventas.CódigoPostal).ToString), 0))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Localidad, If(Fila.Table.Columns.Contains(Textos.Ventas.Localidad), Fila.Item(Textos.Ventas.Localidad).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Municipio, If(Fila.Table.Columns.Contains(Textos.Ventas.Municipio), Fila.Item(Textos.Ventas.Municipio).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Estado, If(Fila.Table.Columns.Contains(Textos.Ventas.Estado), Fila.Item(Textos.Ventas.Estado).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.País, If(Fila.Table.Columns.Contains(Textos.Ventas.País), Fila.Item(Textos.Ventas.País).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Teléfonos, If(Fila.Table.Columns.Contains(Textos.Ventas.Teléfonos), Fila.Item(Textos.Ventas.Teléfonos).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.CorreoElectrónico, If(Fila.Table.Columns.Contains(Textos.Ventas.CorreoElectrónico), Fila.Item(Textos.Ventas.CorreoElectrónico).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Referencia, If(Fila.Table.Columns.Contains(Textos.Ventas.Referencia), Fila.Item(Textos.Ventas.Referencia).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    ' The customer payment term is rounded to an
                                                    ' integer, and a missing column binds 0.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.Plazo, If(Fila.Table.Columns.Contains(Textos.Ventas.Plazo), CInt(Fila.Item(Textos.Ventas.Plazo).ToString.ToUpper.Trim()), 0))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.RegimenFiscal, If(Fila.Table.Columns.Contains(Textos.Ventas.RegimenFiscal), Fila.Item(Textos.Ventas.RegimenFiscal).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.RutinaEspecial1, If(Fila.Table.Columns.Contains(Textos.Ventas.RutinaEspecial1), Fila.Item(Textos.Ventas.RutinaEspecial1).ToString.ToUpper.Trim(), NumerosDecimales))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.PrefijosParámetros.RutinaEspecial2, If(Fila.Table.Columns.Contains(Textos.Ventas.RutinaEspecial2), Fila.Item(Textos.Ventas.RutinaEspecial2).ToString.ToUpper.Trim(), NumerosDecimales))
                                                    ' The price defaults to 1 when the column is
                                                    ' missing. The text is rounded to an integer.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Ventas.ParámetroPrecio, If(Fila.Table.Columns.Contains(Textos.Ventas.Precio), CInt(Fila.Item(Textos.Ventas.Precio).ToString.ToUpper.Trim()), 1))
                                                    ' Credit limit and discount are parsed as Double
                                                    ' with the current culture and default to 0 when
                                                    ' their columns are missing.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Ventas.ParámetroLimiteCredito, If(Fila.Table.Columns.Contains(Textos.Ventas.LimiteCredito), CDbl(Fila.Item(Textos.Ventas.LimiteCredito).ToString.ToUpper.Trim()), 0.0))
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Ventas.ParámetroDescuento, If(Fila.Table.Columns.Contains(Textos.Ventas.Descuento), CDbl(Fila.Item(Textos.Ventas.Descuento).ToString.ToUpper.Trim()), 0.0))
                                                    ' The export field is bound as upper-cased text, or
                                                    ' as Textos.Vacío when the column is missing.
                                                    MySqlCommand.Parameters.AddWithValue(Textos.Ventas.ParámetroExportacion, If(Fila.Table.Columns.Contains(Textos.Ventas.Exportacion), Fila.Item(Textos.Ventas.Exportacion).ToString.ToUpper.Trim(), Textos.Vacío))
                                                    ' Update first and insert as the fallback, with the
                                                    ' same parameters.
                                                    If MySqlCommand.ExecuteNonQuery() = 0 Then
                                                        Consulta = Textos.Ventas.InsertCommand
                                                        MySqlCommand.CommandText = Consulta
                                                        MySqlCommand.ExecuteNonQuery()
                                                    End If

                                                    ' Batches of 100 counted customers, as in the other
                                                    ' imports.
                                                    If Contador = 100 Then
                                                        MySqlTransaction.Commit()
                                                        Contador = 0
                                                        MySqlTransaction = MySqlConnection.BeginTransaction
                                                    End If

                                                End If

                                            Next

                                            ' Commits the last batch of customers.
                                            MySqlTransaction.Commit()

                                            Me.Invoke(New Action(Sub() LabelInfo.Text = Textos.Productividad.ProcesoExitoso))

                                        Catch ex As MySqlException

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Catch ex As Exception

                                            If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()

                                            Throw ex

                                        Finally

                                            MySqlConnection.Dispose()

                                        End Try

                                    End Using

                                Else

                                    ' The message names the customers workbook path.
                                    Throw New Exception(Textos.ODBC.ArchivoInexistente & Path)

                                End If

                        End Select

                End Select

                ' Also reached when RutinaEspecial matches no case, or the operation is neither
                ' load nor save. In those cases nothing runs but the step is still reported as
                ' correct.
                args.OperaciónCorrecta = True

                ' The same args object is returned on success and on failure, so the completion
                ' handler reads the outcome from its flags.
                e.Result = args

            Catch ex As Exception

                ' The exception is kept in args and not rethrown, so the BackgroundWorker sees
                ' DoWork end normally and its completion Error stays Nothing. Callers must check
                ' HasExcepción.
                args.Excepción = ex
                ' The completion handler tests this flag before reading Excepción.
                args.HasExcepción = True
                ' Set to False explicitly, so the completion handler takes its error branch and
                ' the window stays open.
                args.OperaciónCorrecta = False
                ' The same args object goes back to the completion handler, which casts e.Result
                ' to Argumentos.
                e.Result = args

            End Try

        End Sub

    End Class

End Namespace
