' Opens, creates and designs saved query records, and builds the DataTable that a query shows.
' IniciaConsulta by code loads the record from MySQL and passes it to the overload that opens the
' Visualizador viewer. CrearConsulta runs the CONCONFIG application for a new record and then
' hands it to ModificaConsulta. ModificaConsulta can run CONCONFIG again for the general data,
' then opens the Diseñador with a sample table from CreateConsultaData. CreateConsultaData can
' pick a built-in SELECT by module and type, fills a table over the global MySQL connection, can
' refuse empty results, and sorts the columns by name.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Formularios.Consultas
Imports RegistroConsulta = ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas.Registro

Namespace Módulos

Public Module Consultas

    ''' <summary>
    ''' Tells CreateConsultaData why data is loaded. Diseñador (0), with the SQL text equal to
    ''' English.Modificar_esta_configuración, selects a built-in SELECT. Ejecución (2) turns an
    ''' empty result into a message and a Nothing return. Inicialización (1) gets neither of these
    ''' behaviours in this module.
    ''' </summary>
    Public Enum TipoCargaDatosConsultasEnum
        Diseñador = 0
        Inicialización = 1
        Ejecución = 2
    End Enum

    ''' <summary>
    ''' Inicia una ejecución a partir de una consulta
    ''' </summary>
    ''' <param name="Consulta">Consulta</param>
    ''' <param name="Parámetros">Parámetros de inicio</param>
    ''' <param name="ParentForm">Ventana que manda llamar</param>
    ''' <returns>Verdadero/Falso</returns>
    Public Function IniciaConsulta(
                Consulta As Database.Módulos.Comunes.Consultas.Registro,
                Optional Parámetros As String = "",
                Optional ParentForm As IWin32Window = Nothing) As Boolean

        ' This overload only reports False if it stops before the viewer closes; otherwise it ends
        ' as True.
        IniciaConsulta = False

        ' Shows the wait cursor on the calling form while the viewer is built and shown.
        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.WaitCursor
        End If

        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.WaitCursor
        End If

        ' The viewer gets the record itself and the raw parameter string, passed on unparsed.
        Dim Ventana As New Visualizador With {
            .objRegistro = Consulta,
            .Parámetros = Parámetros,
            .HelpId = English.IniciaConsulta
        }

        ' ShowDialog is modal and blocks until the viewer closes, so the form can be disposed
        ' right after.
        Ventana.ShowDialog(ParentForm)
        Ventana.Dispose()
        ' True only means the viewer was shown and closed; the dialog result is not examined.
        IniciaConsulta = True

        ' Puts the caller's cursor back once the viewer is gone.
        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.Default
        End If

    End Function

    ''' <summary>
    ''' Inicia una ejecución de consulta
    ''' </summary>
    ''' <param name="Código">Código de la consulta</param>
    ''' <param name="Parámetros">Parámetros de inicio</param>
    ''' <param name="ParentForm">Ventana que manda llamar</param>
    ''' <returns>Verdadero/Falso</returns>
    Public Function IniciaConsulta(
                Código As Integer,
                Optional Parámetros As String = "",
                Optional ParentForm As IWin32Window = Nothing) As Boolean

        ' Stays False on every early exit: record not found, database error or other error.
        IniciaConsulta = False

        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.WaitCursor
        End If

        ' A blank record is created and then filled from the database by its code.
        Dim Consulta As New Database.Módulos.Comunes.Consultas.Registro

        Try
            ' FillRecord gets the filter English.cod with @Código bound to the requested code. A
            ' return of 0 means no row was loaded, so the record is dropped and False is returned
            ' without opening anything. For example, code 15 with no matching row gives 0, then
            ' Nothing, then False.
            If Consulta.FillRecord(True, New Parámetros With {.Where = English.cod, .Valores = New Dictionary(Of String, Object) From {{"@Código", Código}}}) = 0 Then
                Consulta = Nothing
            End If
        Catch Ex As MySql.Data.MySqlClient.MySqlException
            If Not ParentForm Is Nothing Then
                TryCast(ParentForm, Form).Cursor = Cursors.Default
            End If
            Mensajes.ShowErrorMessage(Ex, ParentForm, English.TítuloError, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, English.ClaveMensaje, True, Nothing, 0)
            Return IniciaConsulta
        Catch Ex As Exception
            If Not ParentForm Is Nothing Then
                TryCast(ParentForm, Form).Cursor = Cursors.Default
            End If
            Mensajes.ShowErrorMessage(Ex, ParentForm, English.TítuloError, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, English.ClaveMensaje, True, Nothing, 0)
            Return IniciaConsulta
        End Try

        ' Only a loaded record reaches the viewer overload, which sets and restores the cursor
        ' itself.
        If Not Consulta Is Nothing Then
            IniciaConsulta = IniciaConsulta(Consulta, Parámetros, ParentForm)
        Else
            IniciaConsulta = False
        End If

        ' Restores the cursor again after delegation, so the caller sees the default cursor on the
        ' normal path.
        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.Default
        End If

    End Function

    ''' <summary>
    ''' Crea una nueva consulta
    ''' </summary>
    ''' <param name="Módulo">Módulo al que pertenecerá la consulta</param>
    ''' <param name="ParentForm">Ventana que manda llamar</param>
    ''' <returns>Objeto RegistroConsulta</returns>
    Public Function CrearConsulta(
                Módulo As String,
                Optional ParentForm As IWin32Window = Nothing) As RegistroConsulta

        ' Nothing is the result if CONCONFIG produces no record.
        CrearConsulta = Nothing

        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.WaitCursor
        End If

        ' Runs CONCONFIG in Ejecutar mode with the module name as ObjetoAdicional, and casts its
        ' result to RegistroConsulta. A Nothing result stays Nothing under CType. A result of
        ' another type would make CType throw InvalidCastException.
        CrearConsulta = CType(EjecutaAplicación(AplicacionesEnum.CONCONFIG, English.Modificar_esta_configuración,
                                        ParentForm, CatalogForm.DatabaseAcciónEnum.Ejecutar,
                                        False,
                                        New Referencias With {.ObjetoAdicional = Módulo}), RegistroConsulta)

        ' Only a record that CONCONFIG returned goes on to the designer.
        If Not CrearConsulta Is Nothing Then
            ' ModificarGenerales is False because the general data was just entered in CONCONFIG,
            ' so ModificaConsulta goes straight to the designer. The same text constant is passed
            ' as the designer's parameter string.
            CrearConsulta = ModificaConsulta(CrearConsulta, English.Modificar_esta_configuración, ParentForm, False)
        End If

        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.Default
        End If

    End Function

    ''' <summary>
    ''' Modifica o diseña una consulta
    ''' </summary>
    ''' <param name="Consulta">Objeto registro de consulta</param>
    ''' <param name="Parámetros">Parámetros iniciales al diseñador de consultas</param>
    ''' <param name="ParentForm">Ventana que manda llamar</param>
    ''' <param name="ModificarGenerales">Verdadero si desea modificar los datos generales, falso en caso contrario</param>
    ''' <returns>Objeto RegistroConsulta</returns>
    Public Function ModificaConsulta(
                Consulta As RegistroConsulta,
                Optional Parámetros As String = "",
                Optional ParentForm As IWin32Window = Nothing,
                Optional ModificarGenerales As Boolean = True) As RegistroConsulta

        ' Starts from the input, so a Nothing record comes back as Nothing without opening any
        ' window.
        ModificaConsulta = Consulta

        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.WaitCursor
        End If

        If Not ModificaConsulta Is Nothing Then
            ' With ModificarGenerales, CONCONFIG runs in Modificar mode on the record, with its
            ' module passed along. A Nothing result from it skips the designer and becomes the
            ' return value.
            If ModificarGenerales Then
                ModificaConsulta = CType(EjecutaAplicación(AplicacionesEnum.CONCONFIG, English.Modificar_esta_configuración,
                                            ParentForm, CatalogForm.DatabaseAcciónEnum.Modificar,
                                            False,
                                            New Referencias With {
                                                .Objeto = ModificaConsulta,
                                                .ObjetoAdicional = ModificaConsulta.Módulo
                                        }
                                        ), RegistroConsulta)
            End If
        End If

        If Not ModificaConsulta Is Nothing Then

            ' The SQL argument English.Modificar_esta_configuración and Diseñador mode are exactly
            ' the pair CreateConsultaData checks before choosing its built-in SELECT. The designer
            ' therefore gets a sample of at most the requested 10 records rather than running the
            ' query's own SQL.
            Dim TablaDeMuestra As DataTable = CreateConsultaData(Consulta, ParentForm, English.Modificar_esta_configuración, TipoCargaDatosConsultasEnum.Diseñador, English.Modificar_esta_configuración)

            ' Error paths in CreateConsultaData reset the caller's cursor, so the wait cursor is
            ' set again before the designer is built.
            If Not ParentForm Is Nothing Then
                TryCast(ParentForm, Form).Cursor = Cursors.WaitCursor
            End If

            Dim Diseñador As New Diseñador With {
                .Parámetros = Parámetros,
                .objRegistro = Consulta
            }

            ' The sample table is given to the grid editor before the dialog opens, so the editor
            ' has columns and rows to work with.
            Diseñador.ctrConsultasGridEditor.RegistrarDatos(TablaDeMuestra)

            Diseñador.DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Modificar
            Diseñador.NombreReferencia = Consulta.Nombre
            Diseñador.HelpId = English.Modificar_diseño_de_consulta

            Diseñador.ShowDialog(ParentForm)

            ' The edited record is read from the designer after it closes but before Dispose, and
            ' becomes the function's result.
            ModificaConsulta = Diseñador.objRegistro
            Diseñador.Dispose()

        End If

        ' Restores the caller's cursor on every path that reaches the end, with or without a
        ' record.
        If Not ParentForm Is Nothing Then
            TryCast(ParentForm, Form).Cursor = Cursors.Default
        End If

    End Function

    ''' <summary>
    ''' Crea un DataTable con la información que se presentará en un Report
    ''' </summary>
    ''' <param name="Consulta">Objeto RegistroConsulta</param>
    ''' <param name="ParentForm">Ventana que manda llamar el proceso</param>
    ''' <param name="SentenciaSql">Sentencia SQL a ejecutar</param>
    ''' <param name="TipoCargaDatos">Tipo de carga de datos (diseñador, inicialización o ejecución)</param>
    ''' <param name="ConsultaInicial">Consulta inicial: solo usado para compatibilidad</param>
    ''' <returns>Datos</returns>
    Public Function CreateConsultaData(
                    Consulta As Database.Módulos.Comunes.Consultas.Registro,
                    Optional ParentForm As IWin32Window = Nothing,
                    Optional SentenciaSql As String = "",
                    Optional TipoCargaDatos As TipoCargaDatosConsultasEnum = TipoCargaDatosConsultasEnum.Diseñador,
                    Optional ConsultaInicial As String = "") As Data.DataTable

        ' Cursor.Current changes the application cursor, not the ParentForm's cursor that the
        ' error paths reset.
        Cursor.Current = Cursors.WaitCursor

        ' The result table is created up front and named from English.Configuración. Fill adds its
        ' columns and rows to this table.
        CreateConsultaData = New DataTable(English.Configuración)

        Dim Parámetros As Parámetros

        ' Only this pair of values switches to a built-in SELECT. Any other SentenciaSql is run
        ' exactly as given, and Parámetros keeps no values for it.
        If SentenciaSql = English.Modificar_esta_configuración AndAlso TipoCargaDatos = TipoCargaDatosConsultasEnum.Diseñador Then
            ' Asks for 10 records and binds @Sucursal to the code of the current working branch
            ' for the generated statements.
            Parámetros = New Parámetros With {
                .NúmeroRegistros = 10,
                .Valores = New Dictionary(Of String, Object) From {{"@Sucursal", VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código}}
            }
            ' Dispatches on the record's module, then on its Tipo. A module or type not listed,
            ' such as inventory type 10, leaves SentenciaSql unchanged.
            Select Case Consulta.Módulo
                Case Constantes.MóduloBancos
                    Select Case Consulta.Tipo
                        Case 0
                            SentenciaSql = Database.Módulos.Sat.Banco.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 1
                            SentenciaSql = ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 2
                            SentenciaSql = ZenriTor.JALRINIX.Database.Módulos.Bancos.Acreedores.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 3
                            ' Several cases set Where and OrderBy before calling the generator, so
                            ' the generated SELECT uses them.
                            Parámetros.Where = English.where_Bancos_Documentos_Modulo_sucursal_codigo
                            SentenciaSql = ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 4
                            ' Text and numbers are joined with &, so the filter ends in the
                            ' literal digit: the shared prefix, then English.Tipo, then "2". Case
                            ' 5 does the same with English.Tipo_auditoría.
                            Parámetros.Where = English.where_Bancos_Documentos_Modulo_sucursal_codigo & English.Tipo & 2
                            Parámetros.OrderBy = English.Código
                            SentenciaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 5
                            Parámetros.Where = English.where_Bancos_Documentos_Modulo_sucursal_codigo & English.Tipo_auditoría & 2
                            Parámetros.OrderBy = English.Código
                            SentenciaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 6
                            ' Adds the active status constant and English.ConSucursal to the
                            ' shared prefix. Case 6 is also exempt from the empty-result check
                            ' further down.
                            Parámetros.Where = English.where_Bancos_Documentos_Modulo_sucursal_codigo & English.Estatus____ & Constantes.EstatusActivo & English.ConSucursal
                            Parámetros.OrderBy = English.Código
                            SentenciaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                    End Select

                Case Constantes.MóduloInventarios
                    Select Case Consulta.Tipo
                        Case 0
                            SentenciaSql = Database.Módulos.Sat.Producto.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 1
                            SentenciaSql = Database.Módulos.Sat.Unidad.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 2
                            SentenciaSql = Database.Módulos.Inventarios.Clasificaciones.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 3
                            ' The article generator takes two extra arguments, 1 and True, after
                            ' Parámetros.
                            SentenciaSql = Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(Parámetros,
                                1, True)

                        Case 4
                            ' The price list generator takes its leading 1 before Parámetros,
                            ' unlike the others.
                            SentenciaSql = Database.Módulos.Inventarios.ListaDePrecios.Registro.GetSentenciaSelectForReports(
                                1, Parámetros)
                        Case 5
                            Parámetros.Where = English.where_ajuste_
                            Parámetros.OrderBy = English.codAs
                            SentenciaSql = Database.Módulos.Inventarios.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 6
                            ' Same prefix as types 5 and 8, narrowed to active status with
                            ' English.ConSucursal, and ordered by article.
                            Parámetros.Where = English.where_ajuste_ & English.Ajuste_estat_ & Constantes.EstatusActivo & English.ConSucursal
                            Parámetros.OrderBy = English.Artículo
                            SentenciaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 7
                            SentenciaSql = Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 8
                            Parámetros.Where = English.where_ajuste_
                            Parámetros.OrderBy = English.Artículo
                            SentenciaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 9
                            SentenciaSql = Database.Módulos.Inventarios.Series.Histórico.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 11
                            SentenciaSql = Database.Módulos.Inventarios.Kits.Registro.GetSentenciaSelectForReports(Parámetros)
                    End Select
                Case Constantes.MóduloCompras
                    Select Case Consulta.Tipo
                        Case 0
                            SentenciaSql = Database.Módulos.Compras.Configuración.Tipos.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 1
                            SentenciaSql = Database.Módulos.Compras.Configuración.Giros.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 2
                            SentenciaSql = Database.Módulos.Compras.Proveedores.Registro.GetSentenciaSelectForReports(Parámetros, True)
                        Case 3
                            ' Purchase lines are filtered to document type 5 and ordered by
                            ' supplier.
                            Parámetros.Where = English.Comp_docu_modulo_sucursal_codigo & English.Compras_Documento__tipo__ & 5
                            Parámetros.OrderBy = English.Proveedor
                            SentenciaSql = Database.Módulos.Compras.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 4
                            Parámetros.Where = English.Comp_docu_modulo_sucursal_codigo
                            Parámetros.OrderBy = English.Fecha
                            SentenciaSql = Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 5
                            Parámetros.Where = English.Comp_docu_modulo_sucursal_codigo & English.Compras_estatus_ & Constantes.EstatusActivo & English.ConSucursal
                            Parámetros.OrderBy = English.Fecha
                            SentenciaSql = Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(Parámetros)
                    End Select
                Case Constantes.MóduloVentas
                    Select Case Consulta.Tipo
                        Case 0
                            SentenciaSql = Database.Módulos.Sat.FormaDePago.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 1
                            SentenciaSql = Database.Módulos.Sat.MétodoDePago.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 2
                            SentenciaSql = Database.Módulos.Ventas.Configuración.Tipos.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 3
                            SentenciaSql = Database.Módulos.Ventas.Configuración.Giros.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 4
                            SentenciaSql = Database.Módulos.Ventas.Clientes.Registro.GetSentenciaSelectForReports(Parámetros, True)
                        Case 5
                            ' Sales lines are filtered to document type 6 and ordered by client.
                            ' Both sales document cases pass True as a second argument to their
                            ' generator.
                            Parámetros.Where = English.modulo_sucursal_codigo & English.Ventas_Documento__tipo__ & 6
                            Parámetros.OrderBy = English.Cliente
                            SentenciaSql = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Parámetros)
                        Case 6
                            Parámetros.Where = English.modulo_sucursal_codigo
                            Parámetros.OrderBy = English.Ventas_cliente
                            SentenciaSql = Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(Parámetros, True)
                        Case 7
                            Parámetros.Where = English.modulo_sucursal_codigo & English.ConSucursal__estat_ & Constantes.EstatusActivo & English.ConSucursal
                            Parámetros.OrderBy = English.fch_alta
                            SentenciaSql = Database.Módulos.Ventas.Documentos.Registro.GetSentenciaSelectForReports(Parámetros, True)
                        Case 8
                            ' Sales applications are filtered with English.Tipo_ followed by 5 and
                            ' ordered by application date.
                            Parámetros.Where = English.modulo_sucursal_codigo & English.Tipo_ & 5
                            Parámetros.OrderBy = English.Aplicaciones_fecha
                            SentenciaSql = Database.Módulos.Ventas.Aplicaciones.Registro.GetSentenciaSelectForReports(Parámetros)

                    End Select
            End Select
        End If

        ' A new connection is built from the global connection settings on each call. Fill opens
        ' and closes it itself.
        Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Adaptador As New MySql.Data.MySqlClient.MySqlDataAdapter(SentenciaSql, Conexión)
        ' Passes the Parámetros, including the @Sucursal value, to the adapter's select command
        ' through AgregarValores before Fill runs.
        ZenriTor.Core.Database.Funciones.AgregarValores(Adaptador.SelectCommand, Parámetros)

        Try
            ' Fills the function's own result table. The adapter and connection are then disposed,
            ' as in both Catch blocks.
            Adaptador.Fill(CreateConsultaData)
            If Not Adaptador Is Nothing Then
                Adaptador.Dispose()
            End If
            If Not Conexión Is Nothing Then
                Conexión.Dispose()
            End If
        Catch Ex As MySql.Data.MySqlClient.MySqlException
            If Not Adaptador Is Nothing Then
                Adaptador.Dispose()
            End If
            If Not Conexión Is Nothing Then
                Conexión.Dispose()
            End If
            If Not ParentForm Is Nothing Then
                TryCast(ParentForm, Form).Cursor = Cursors.Default
            End If
            Mensajes.ShowErrorMessage(Ex, ParentForm, English.TítuloError, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, English.ClaveMensaje, True, Nothing, 0)
            Return Nothing
        Catch Ex As Exception
            If Not Adaptador Is Nothing Then
                Adaptador.Dispose()
            End If
            If Not Conexión Is Nothing Then
                Conexión.Dispose()
            End If
            If Not ParentForm Is Nothing Then
                TryCast(ParentForm, Form).Cursor = Cursors.Default
            End If
            Mensajes.ShowErrorMessage(Ex, ParentForm, English.TítuloError, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, English.ClaveMensaje, True, Nothing, 0)
            Return Nothing
        End Try

        ' Empty results are refused only in Ejecución mode and only for these four modules. The
        ' exempt types (Bancos 6, Inventarios 6, Compras 5, Ventas 7) are the ones whose filter
        ' adds active status plus English.ConSucursal. For example, Ventas type 4 with 0 rows
        ' shows the message and returns Nothing, while Ventas type 7 with 0 rows returns the empty
        ' table.
        Select Case Consulta.Módulo
            Case Constantes.MóduloBancos
                Select Case Consulta.Tipo
                    Case 6
                    Case Else
                        If TipoCargaDatos = TipoCargaDatosConsultasEnum.Ejecución AndAlso CreateConsultaData.Rows.Count = 0 Then
                            If Not ParentForm Is Nothing Then
                                TryCast(ParentForm, Form).Cursor = Cursors.Default
                            End If
                            ' The message is shown after the cursor reset so it appears with the
                            ' normal pointer. Returning Nothing tells callers there is nothing to
                            ' display.
                            Mensajes.Show(English.No_hay_información_a_mostrar, ParentForm, English.TítuloConsulta, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, English.ClaveMensaje, True, Nothing, 0)
                            Return Nothing
                        End If
                End Select
            Case Constantes.MóduloInventarios
                Select Case Consulta.Tipo
                    Case 6
                    Case Else
                        If TipoCargaDatos = TipoCargaDatosConsultasEnum.Ejecución AndAlso CreateConsultaData.Rows.Count = 0 Then
                            If Not ParentForm Is Nothing Then
                                TryCast(ParentForm, Form).Cursor = Cursors.Default
                            End If
                            Mensajes.Show(English.No_hay_información_a_mostrar, ParentForm, English.TítuloConsulta, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, English.ClaveMensaje, True, Nothing, 0)
                            Return Nothing
                        End If
                End Select
            Case Constantes.MóduloCompras
                Select Case Consulta.Tipo
                    Case 5
                    Case Else
                        If TipoCargaDatos = TipoCargaDatosConsultasEnum.Ejecución AndAlso CreateConsultaData.Rows.Count = 0 Then
                            If Not ParentForm Is Nothing Then
                                TryCast(ParentForm, Form).Cursor = Cursors.Default
                            End If
                            Mensajes.Show(English.No_hay_información_a_mostrar, ParentForm, English.TítuloConsulta, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, English.ClaveMensaje, True, Nothing, 0)
                            Return Nothing
                        End If
                End Select
            Case Constantes.MóduloVentas
                Select Case Consulta.Tipo
                    Case 7

                    Case Else
                        If TipoCargaDatos = TipoCargaDatosConsultasEnum.Ejecución AndAlso CreateConsultaData.Rows.Count = 0 Then
                            If Not ParentForm Is Nothing Then
                                TryCast(ParentForm, Form).Cursor = Cursors.Default
                            End If
                            Mensajes.Show(English.No_hay_información_a_mostrar, ParentForm, English.TítuloConsulta, VariablesGlobales.EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, English.ClaveMensaje, True, Nothing, 0)
                            Return Nothing
                        End If
                End Select
        End Select


        ' Reorders the columns by name. The names are copied and sorted, then each column is moved
        ' to its position in turn. Since each SetOrdinal moves the earlier ones aside, positions 0
        ' to i stay fixed once set. For example, Nombre, Código, Alta becomes Alta, Código, Nombre
        ' at ordinals 0, 1 and 2.
        Dim i As Integer = 0
        Dim Columnas As New List(Of String)

        For Each Columna As DataColumn In CreateConsultaData.Columns
            Columnas.Add(Columna.ColumnName)
        Next

        ' List.Sort on strings uses the default string comparer, which depends on the current
        ' culture. Row values follow their columns, so only the column order changes.
        Columnas.Sort()

        For Each Columna As String In Columnas
            CreateConsultaData.Columns(Columna).SetOrdinal(i)
            i += 1
        Next

    End Function

End Module

End Namespace
