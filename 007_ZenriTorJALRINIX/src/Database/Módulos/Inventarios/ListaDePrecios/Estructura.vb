' Maps two MySQL tables for price lists: per-article prices (invlispre) and price-list headers
' (invlisprenam), each as SQL field-list constants plus a property class. On the header side,
' Registro loads itself from a data reader and keeps a cloned snapshot in RegistroOriginal.
' Colección fills many Registro objects, can also load each list's prices, and writes changes
' back. Loading into objects runs through Registro.GetSentenciaSelect, a reader,
' FillRecordFromDataReader and then InicializaRegistro; that last snapshot is what
' GetSentenciaUpdate later compares against. UpdateRecords runs header updates and price
' delete/insert pairs in one transaction, then re-snapshots every header after commit.
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Inventarios.ListaDePrecios
''' <summary>
''' Define la estructura de la Lista de Precios.
''' </summary>
''' <remarks></remarks>
Public Class Estructura
    ''' <summary>
    ''' Per-article price rows: one row pairs a list code (ilpr_cod) with an article code (ilpr_art)
    ''' and its price (ilpr_pre).
    ''' </summary>
    Public Const TableName As String = "invlispre"
    ''' <summary>
    ''' Plain comma-joined column list for SELECT text; the three columns match the three properties
    ''' below.
    ''' </summary>
    Public Const ListaCampos As String = "ilpr_cod" &
                                        ",ilpr_art" &
                                        ",ilpr_pre"
    ''' <summary>
    ''' Same columns aliased to display captions, for the search grid.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "ilpr_cod AS Código" &
                                                     ",ilpr_art AS Artículo" &
                                                     ",ilpr_pre AS Precio"
    ''' <summary>
    ''' IFNULL makes a missing price read as 0 in reports rather than NULL.
    ''' </summary>
    Public Const ListaCamposForReports As String = "IFNULL(ilpr_pre,0) AS ListaDePrecios_Precio"

    ''' <summary>
    ''' The WithAlias variants hold the literal token [Alias] where a table alias goes, both as the
    ''' column qualifier and as the prefix of the output name; the text needs that token replaced
    ''' before it is valid SQL.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].ilpr_cod" &
                                             ",[Alias].ilpr_art" &
                                             ",[Alias].ilpr_pre"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].ilpr_cod AS [Alias]_Código" &
                                                              ",[Alias].ilpr_art AS [Alias]_Artículo" &
                                                              ",[Alias].ilpr_pre AS [Alias]_Precio"

    ''' <summary>
    ''' Report variant with an alias; a NULL price still comes out as 0, named [Alias]_Precio.
    ''' </summary>
    Public Const ListaCamposForReportsWithAlias As String = "IFNULL([Alias].ilpr_pre,0) AS [Alias]_Precio"

    '---------------------------------------------------------------------------------------------------
    '-- Código: Código de la Lista de Precios.
    '---------------------------------------------------------------------------------------------------
    Public Property Código As Int16

    '---------------------------------------------------------------------------------------------------
    '-- Artículo: Código del Artículo.
    '---------------------------------------------------------------------------------------------------
    Public Property Artículo As String

    '---------------------------------------------------------------------------------------------------
    '-- Precio: Precio del Artículo en la Lista de Precios
    '---------------------------------------------------------------------------------------------------
    Public Property Precio As Decimal
End Class
End Namespace

Namespace Database.Módulos.Inventarios.ListaDePrecios.Nombres
''' <summary>
''' List of price-list headers that loads itself from MySQL and saves itself back. Every Fill method
''' clears or replaces earlier content and reports progress through EstatusChanged.
''' </summary>
Public Class Colección
    Inherits List(Of Registro)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Raised with a status text when work starts, with KRegistrosError before an exception is
    ''' rethrown, and with KNulo only after a method finishes without error.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

    '---------------------------------------------------------------------------------------------------
    '-- FillRecords: Llena, desde MySQL Server, la Colección con los valores obtenidos de la Base de Datos.
    '-- ---------------------------------------------------------------------------------------------------
    '-- Parámetros:
    '-- ➟ Parámetros: Estructura de optimización de la "Función" a realizar.
    '-- ➟ Return: 0 -> No se encontraron registros; >0 -> Número de Listas de Precios leídas.
    '-- ---------------------------------------------------------------------------------------------------
    Public Function FillRecords(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosLeyendo)

        ' The result stays 0 when no rows come back; Clear drops records from any earlier fill so
        ' the result equals the rows of this read.
        FillRecords = 0
        Clear()

        Dim MySqlSentencia As String
        ' The shared header SELECT builder is given KProcesoListaDePrecios_ProcesoLeyendo as its
        ' field-list argument, so the returned columns must carry the names
        ' FillRecordFromDataReader looks up.
        MySqlSentencia = Registro.GetSentenciaSelect(VariablesGlobales.KProcesoListaDePrecios_ProcesoLeyendo, Parámetros)

        ' Each call opens its own short-lived connection from the global connection string;
        ' nothing is kept open between calls.
        Dim MySqlConecta As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConecta)

        Dim MySqlLector As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            MySqlConecta.Open()
            ' With CloseConnection, closing the reader also closes the connection. Finally also
            ' disposes the connection, for when no reader was opened.
            MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            ' One new Registro per row. InicializaRegistro runs after the fill so that
            ' RegistroOriginal holds the values as read, which UpdateRecords later diffs against.
            Do While MySqlLector.Read()
                Dim Registro As Registro = New Registro()
                Registro.FillRecordFromDataReader(MySqlLector)
                Registro.InicializaRegistro()
                Add(Registro)
            Loop
            ' Count after the loop equals the rows read, because the list was cleared first.
            FillRecords = Count

        Catch ExceptionMySql As MySql.Data.MySqlClient.MySqlException
            ' The error status is raised before rethrowing, so listeners see the failure even
            ' though the caller gets the exception.
            RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
            Throw ExceptionMySql
        Catch ExceptionVisualBasic As Exception
            RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
            Throw ExceptionVisualBasic
        Finally
            ' Closing the reader also closes the connection because of CloseConnection; the
            ' Dispose calls cover the case where the reader was never created.
            If MySqlLector IsNot Nothing Then MySqlLector.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConecta IsNot Nothing Then MySqlConecta.Dispose()
        End Try
        ' Reached only on success; the catch blocks rethrow, so no KNulo is sent after an error.
        RaiseEvent EstatusChanged(VariablesGlobales.KNulo)
    End Function
    '---------------------------------------------------------------------------------------------------
    '-- FillRecordsForFindRecord: Lee los registros para el "FindRecord".
    '-- ---------------------------------------------------------------------------------------------------
    '-- Parámetros:
    '-- ➟ Parámetros: Estructura de optimización de la "Función" a realizar.
    '-- ➟ Return: Tabla con los registros leídos.
    '-- ---------------------------------------------------------------------------------------------------
    Public Function FillRecordsForFindRecord(Optional Parámetros As Core.Database.Parámetros = Nothing) As DataTable
        ' Unlike FillRecords, this leaves the collection untouched and returns the rows as a
        ' DataTable.
        RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosLeyendo)

        ' A new table is created first, so an empty result still returns a table with no rows
        ' rather than Nothing.
        FillRecordsForFindRecord = New DataTable()

        Dim MySqlSentencia As String
        ' The field-list argument is KProcesoListaDePrecios_ProcesoBuscando, which differs from
        ' the one used by FillRecords.
        MySqlSentencia = Registro.GetSentenciaSelectForFindRecord(VariablesGlobales.KProcesoListaDePrecios_ProcesoBuscando, Parámetros)

        Dim MySqlConecta As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConecta)

        Dim MySqlLector As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            MySqlConecta.Open()
            MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            ' DataTable.Load reads the whole reader and builds columns from its schema, so the
            ' grid columns follow whatever names the query returns.
            FillRecordsForFindRecord.Load(MySqlLector)

        Catch ExceptionMySql As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
            Throw ExceptionMySql
        Catch ExceptionVisualBasic As Exception
            RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
            Throw ExceptionVisualBasic
        Finally
            If MySqlLector IsNot Nothing Then MySqlLector.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConecta IsNot Nothing Then MySqlConecta.Dispose()
        End Try
        RaiseEvent EstatusChanged(VariablesGlobales.KNulo)
    End Function
    '---------------------------------------------------------------------------------------------------
    '-- FillRecordsWithPrecios: Llena, desde MySQL Server, la Colección de la Lista de Precios con los
    '--                         valores obtenidos de la Base de Datos incluyendo los Precios de cada
    '--                         Artículo.
    '-- ---------------------------------------------------------------------------------------------------
    '-- Parámetros:
    '-- ➟ Artículo: Código del Producto o Servicio a filtrar.
    '-- ➟ Parámetros: Estructura de optimización de la "Función" a realizar.
    '-- ➟ Return: 0 -> No se encontraron registros; >0 -> Número de Encabezados de las Lista de Precios.
    '-- ---------------------------------------------------------------------------------------------------
    Public Function FillRecordsWithPrecios(Optional Artículo As String = "", Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
        ' Same header read as FillRecords, followed by a second pass that loads each header's
        ' Precios collection.
        RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosLeyendo)

        FillRecordsWithPrecios = 0
        Clear()

        Dim MySqlSentencia As String
        ' The header query does not depend on Artículo; the article filter applies only to the
        ' price queries further down.
        MySqlSentencia = Registro.GetSentenciaSelect(VariablesGlobales.KProcesoListaDePrecios_ProcesoLeyendo, Parámetros)

        Dim MySqlConecta As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConecta)

        Dim MySqlLector As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            MySqlConecta.Open()
            MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MySqlLector.Read()
                Dim Registro As Registro = New Registro()
                Registro.FillRecordFromDataReader(MySqlLector)
                Registro.InicializaRegistro()
                Add(Registro)
            Loop
            ' The return value counts headers only, set before any prices load. A failure while
            ' loading prices still throws, so this count is never returned alongside partial
            ' prices.
            FillRecordsWithPrecios = Count

            Dim RegistroPrecios As Core.Database.Parámetros
            ' One price query per header. For example, three lists mean three more queries, each
            ' filtered by that list's Código.
            For Each RegistroLista As Registro In Me
                ' Código is joined as a number directly after KWhereListaDePrecios_ListaDePrecios.
                ' OrderBy fixes the order in which the prices are listed.
                RegistroPrecios = New Core.Database.Parámetros() With {
                    .Where = VariablesGlobales.KWhereListaDePrecios_ListaDePrecios & RegistroLista.Código,
                    .OrderBy = VariablesGlobales.KOrderByListaDePrecios_Precios
                }
                ' The optional Artículo narrows each list's prices to one article. It is passed
                ' through MySqlHelper.EscapeString and closed with a single quote, so the
                ' preceding KWhereListaDePrecios_Precios constant has to open that quote.
                If Artículo <> VariablesGlobales.KNulo Then
                    RegistroPrecios.Where &= VariablesGlobales.KWhereListaDePrecios_Precios &
                                             MySql.Data.MySqlClient.MySqlHelper.EscapeString(Artículo) &
                                             VariablesGlobales.KComillaSimple
                End If
                ' Fills the price collection of that header; that collection's own FillRecords
                ' decides whether earlier prices are replaced.
                RegistroLista.Precios.FillRecords(RegistroPrecios)
            Next

        Catch ExceptionMySql As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
            Throw ExceptionMySql
        Catch ExceptionVisualBasic As Exception
            RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
            Throw ExceptionVisualBasic
        Finally
            If MySqlLector IsNot Nothing Then MySqlLector.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConecta IsNot Nothing Then MySqlConecta.Dispose()
        End Try
        RaiseEvent EstatusChanged(VariablesGlobales.KNulo)
    End Function

    '-----------------------------------------------------------------------------------------------------------------------
    '-- UpdateRecords: Actualiza todos los registros contenidos en la Colección en la Tabla correspondiente de MySQL Server.
    '-- ----------------------------------------------------------------------------------------------------------------------
    '-- Return: Integer: Con el número de registros actualizados en la Tabla.
    '-----------------------------------------------------------------------------------------------------------------------
    Public Overloads Function UpdateRecords() As Integer
        ' Writes every header and all of its prices in one transaction; the result counts only
        ' rows changed by header UPDATE statements.
        RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosActualizando)

        UpdateRecords = 0
        ' The command starts with KNulo as its text; the real text is set before each execute.
        Dim MySQLSentencia As String = VariablesGlobales.KNulo
        ' An empty collection skips the database entirely and returns 0, though the KNulo status
        ' is still raised.
        If Count > 0 Then
            Dim MySQLConecta As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySQLTransaccion As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySQLComando As MySql.Data.MySqlClient.MySqlCommand = Nothing
            Try
                MySQLConecta.Open()
                ' One transaction covers all headers and prices, so any failure rolls back every
                ' change made in this call.
                MySQLTransaccion = MySQLConecta.BeginTransaction()
                ' One command object is reused for every statement; its parameters are cleared
                ' before each use so names from the previous statement do not collide.
                MySQLComando = New MySql.Data.MySqlClient.MySqlCommand(MySQLSentencia, MySQLConecta, MySQLTransaccion)

                For Each RegistroLista As Registro In Me
                    ' GetSentenciaUpdate returns KNulo when no header field differs from the
                    ' snapshot, and the UPDATE is then skipped.
                    MySQLSentencia = RegistroLista.GetSentenciaUpdate()
                    If MySQLSentencia <> VariablesGlobales.KNulo Then
                        MySQLComando.Parameters.Clear()
                        ' The snapshot values are bound under the KSufijoRegistroOriginal suffix
                        ' and the current values without a suffix. Both sets sit on the same
                        ' command, so the update text can refer to either set.
                        Registro.AddParámetros(MySQLComando, RegistroLista.RegistroOriginal, VariablesGlobales.KSufijoRegistroOriginal)
                        Registro.AddParámetros(MySQLComando, RegistroLista, VariablesGlobales.KNulo)

                        MySQLComando.CommandText = MySQLSentencia
                        ' ExecuteNonQuery returns the affected row count, which is summed into the
                        ' result.
                        UpdateRecords += MySQLComando.ExecuteNonQuery()
                    End If

                    Dim RegistroDePrecio As Inventarios.ListaDePrecios.Registro
                    ' Prices are always rewritten, whether or not the header changed, because the
                    ' header snapshot made by Clonar does not include Precios.
                    For Each RegistroDePrecio In RegistroLista.Precios
                        MySQLComando.Parameters.Clear()
                        Database.Módulos.Inventarios.ListaDePrecios.Registro.AddParámetros(MySQLComando, RegistroDePrecio, VariablesGlobales.KNulo)

                        ' Each price is first deleted using its own bound values, then inserted
                        ' again when its price is positive.
                        MySQLSentencia = Database.Módulos.Inventarios.ListaDePrecios.Registro.GetSentenciaDelete()
                        MySQLComando.CommandText = MySQLSentencia
                        MySQLComando.ExecuteNonQuery()
                        ' A price of 0 or less leaves the row deleted. For example, setting an
                        ' article's price to 0 removes it from the list on save.
                        If RegistroDePrecio.Precio > 0 Then
                            MySQLSentencia = Database.Módulos.Inventarios.ListaDePrecios.Registro.GetSentenciaInsert()
                            MySQLComando.CommandText = MySQLSentencia
                            MySQLComando.ExecuteNonQuery()
                        End If
                    Next
                Next
                ' Re-snapshotting happens only after Commit, so a rolled-back save keeps the old
                ' snapshots and a retry sends the same changes again.
                MySQLTransaccion.Commit()

                For Each RegistroLista As Registro In Me
                    RegistroLista.InicializaRegistro()
                Next
            Catch ExceptionMySQL As MySql.Data.MySqlClient.MySqlException
                ' The transaction exists only after BeginTransaction succeeds; if Open fails there
                ' is nothing to roll back.
                If MySQLTransaccion IsNot Nothing Then MySQLTransaccion.Rollback()
                RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
                Throw ExceptionMySQL
            Catch ExceptionVisualBasic As Exception
                If MySQLTransaccion IsNot Nothing Then MySQLTransaccion.Rollback()
                RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
                Throw ExceptionVisualBasic
            Finally
                If MySQLComando IsNot Nothing Then MySQLComando.Dispose()
                If MySQLConecta IsNot Nothing Then MySQLConecta.Dispose()
            End Try
        End If
        ' Raised on success and also when the collection was empty.
        RaiseEvent EstatusChanged(VariablesGlobales.KNulo)
    End Function
End Class

''' <summary>
''' Price-list header row: code, name, margin and margin type, plus the in-memory Precios
''' collection, which is not a column.
''' </summary>
Public Class Estructura
    Public Const TableName As String = "invlisprenam"
    Public Const ListaCampos As String = "ilpn_cod" &
                                         ",ilpn_nom" &
                                         ",ilpn_mar" &
                                         ",ilpn_tip"
    ''' <summary>
    ''' Columns aliased to display captions, for the search grid.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "ilpn_cod AS Código" &
                                                      ",ilpn_nom AS Nombre" &
                                                      ",ilpn_mar AS Margen" &
                                                      ",ilpn_tip AS Tipo"
    ''' <summary>
    ''' Report names carry the ListaDePrecios_ prefix so they can sit beside other tables' columns
    ''' in one report row.
    ''' </summary>
    Public Const ListaCamposForReports As String = "ilpn_nom AS ListaDePrecios_Nombre" &
                                                   ",ilpn_mar AS ListaDePrecios_Margen" &
                                                   ",ilpn_tip AS ListaDePrecios_Tipo"

    ''' <summary>
    ''' The [Alias] token appears both as the qualifier and as the output-name prefix, so each
    ''' joined copy of the table gets distinct column names.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].ilpn_cod" &
                                                  ",[Alias].ilpn_nom" &
                                                  ",[Alias].ilpn_mar" &
                                                  ",[Alias].ilpn_tip"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].ilpn_cod AS [Alias]_Código" &
                                                               ",[Alias].ilpn_nom AS [Alias]_Nombre" &
                                                               ",[Alias].ilpn_mar AS [Alias]_Margen" &
                                                               ",[Alias].ilpn_tip AS [Alias]_Tipo"

    Public Const ListaCamposForReportsWithAlias As String = "[Alias].ilpn_nom AS [Alias]_ListaDePrecios_Nombre" &
                                                            ",[Alias].ilpn_mar AS [Alias]_ListaDePrecios_Margen" &
                                                            ",[Alias].ilpn_tip AS [Alias]_ListaDePrecios_Tipo"

    '---------------------------------------------------------------------------------------------------
    '-- Código: Código de la Lista de Precios.
    '---------------------------------------------------------------------------------------------------
    Public Property Código As Short
    '---------------------------------------------------------------------------------------------------
    '-- Nombre: Nombre de la Lista de Precios.
    '---------------------------------------------------------------------------------------------------
    Public Property Nombre As String
    '---------------------------------------------------------------------------------------------------
    '-- Margen: Margen a aplicar sobre el Precio.
    '---------------------------------------------------------------------------------------------------
    Public Property Margen As Decimal
    '---------------------------------------------------------------------------------------------------
    '-- Precios: Precio de cada Producto o Servicio.
    '---------------------------------------------------------------------------------------------------
    Public Property Precios As Inventarios.ListaDePrecios.Colección
    '---------------------------------------------------------------------------------------------------
    '-- Tipo: Tipo de Margen a aplicar.
    '---------------------------------------------------------------------------------------------------
    Public Property Tipo As ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMargenEnum
End Class

''' <summary>
''' One header row with change tracking: RegistroOriginal holds the values as read or last saved,
''' and GetSentenciaUpdate builds an UPDATE only from fields that differ.
''' </summary>
Public Class Registro
Inherits Estructura

    ''' <summary>
    ''' Defaults apply to a new list and to any column left unassigned by FillRecordFromDataReader
    ''' because it was NULL.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Código = 0
        Nombre = KNulo
        Margen = 0
        ' Created empty so code can call Precios.FillRecords or iterate Precios without a Nothing
        ' check.
        Precios = New Inventarios.ListaDePrecios.Colección()
        Tipo = ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMargenEnum.Porcentaje
    End Sub

    ''' <summary>
    ''' Separate from the collection's event; raised by FillRecord only.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

    '---------------------------------------------------------------------------------------------------
    '-- RegistroOriginal: Objeto que mantiene clonado el Registro Original leído de MySQL Server.
    '---------------------------------------------------------------------------------------------------
    Public Property RegistroOriginal As Registro

    ''' <summary>
    ''' ByRef is required because Destino is replaced by a new object; without it the caller's
    ''' variable, such as RegistroOriginal, would not change. Only the four header fields are
    ''' copied, so the clone gets its own empty Precios.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro()
        With Destino
            .Código = Código
            .Nombre = Nombre
            .Margen = Margen
            .Tipo = Tipo
        End With
    End Sub
    ''' <summary>
    ''' Must run after every load or save; until it has run, RegistroOriginal is Nothing and
    ''' GetSentenciaUpdate throws a NullReferenceException.
    ''' </summary>
    Public Sub InicializaRegistro()
        Me.Clonar(RegistroOriginal)
    End Sub
    ''' <summary>
    ''' Describes the four search-grid columns (code, name, margin, type) with their source fields,
    ''' alignment and display format.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
        Return New List(Of Core.Database.Bases.Columna) From {
            New Core.Database.Bases.Columna With {.Texto = KTituloColumnaCódigo, .Campo = KCampoListasCódigo, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro_Centro, .Formato = KFormatoEntero2},
            New Core.Database.Bases.Columna With {.Texto = KTituloColumnaNombre, .Campo = KCampoListasNombre, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda_Centro, .Formato = KNulo},
            New Core.Database.Bases.Columna With {.Texto = KTítuloColumnaMargen, .Campo = KCampoListasMargen, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda_Centro, .Formato = KFormatoNumero6_2},
            New Core.Database.Bases.Columna With {.Texto = KTítuloColumnaTipo, .Campo = KCampoListasTipo, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda_Centro, .Formato = KFormatoEntero2}
        }
    End Function

    ''' <summary>
    ''' Parameter names are the field constants plus Sufijo, so one command can hold current values
    ''' (no suffix) and original values (suffixed) without name clashes. Tipo is bound as its enum
    ''' value.
    ''' </summary>
    Public Shared Sub AddParámetros(MySqlComando As MySql.Data.MySqlClient.MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
        With Objeto
            MySqlComando.Parameters.AddWithValue(BasesDeDatos.KCampoGeneralCódigo & Sufijo, .Código)
            MySqlComando.Parameters.AddWithValue(BasesDeDatos.KCampoGeneralNombre & Sufijo, .Nombre)
            MySqlComando.Parameters.AddWithValue(BasesDeDatos.KCampoGeneralMargen & Sufijo, .Margen)
            MySqlComando.Parameters.AddWithValue(BasesDeDatos.KCampoGeneralTipo & Sufijo, .Tipo)
        End With
    End Sub

    ''' <summary>
    ''' Wraps the caller's field list as KComandoSelect + fields + KComandoFromListaDePrecios and
    ''' leaves WHERE, ORDER BY and the rest of Parámetros to the shared Core builder for MySQL.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = Estructura.ListaCampos,
                                              Optional Parámetros As Core.Database.Parámetros = Nothing) As String
        Return Core.Database.Funciones.GetSentenciaSelect(VariablesGlobales.KComandoSelect &
                                                    ListaCampos &
                                                    VariablesGlobales.KComandoFromListaDePrecios, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' Same assembly as GetSentenciaSelect, but it defaults to the aliased search-grid column list.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord,
                                                           Optional Parámetros As Core.Database.Parámetros = Nothing) As String
        Return Core.Database.Funciones.GetSentenciaSelect(VariablesGlobales.KComandoSelect &
                                                    ListaCamposForFindRecord &
                                                    VariablesGlobales.KComandoFromListaDePrecios, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' The report query is a fixed constant; only Parámetros vary it.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Core.Database.Parámetros = Nothing) As String
        Return Core.Database.Funciones.GetSentenciaSelect(VariablesGlobales.KComandoSelectListaDePreciosForReports, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' Price-row statement used by UpdateRecords after the matching delete; it is taken from the
    ''' global constants, not built here.
    ''' </summary>
    Public Shared Function GetSentenciaInsert() As String
        Return VariablesGlobales.KComandosInsertarRegistroListaDePrecios
    End Function
    Public Shared Function GetSentenciaDelete() As String
        Return VariablesGlobales.KComandoBorrarRegistroListaDePrecios
    End Function
    ''' <summary>
    ''' Returns KNulo when nothing changed. Otherwise it adds one SET fragment per changed field to
    ''' the base UPDATE text and ends with the condition.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String
        Dim MySQLSentencia As String = VariablesGlobales.KNulo
        ' Each of the four header fields is compared with the snapshot. Precios is not compared
        ' here, because the snapshot does not carry it.
        If (Código <> RegistroOriginal.Código) OrElse
                    (Nombre <> RegistroOriginal.Nombre) OrElse
                    (Margen <> RegistroOriginal.Margen) OrElse
                    (Tipo <> RegistroOriginal.Tipo) Then
            MySQLSentencia = VariablesGlobales.KComandoActualizaRegistroListaDePrecio
            If Código <> RegistroOriginal.Código Then MySQLSentencia &= VariablesGlobales.KComandoActualizaRegistroListaDePrecios_Código
            If Nombre <> RegistroOriginal.Nombre Then MySQLSentencia &= VariablesGlobales.KComandoActualizaRegistroListaDePrecios_Nombre
            If Margen <> RegistroOriginal.Margen Then MySQLSentencia &= VariablesGlobales.KComandoActualizaRegistroListaDePrecios_Margen
            If Tipo <> RegistroOriginal.Tipo Then MySQLSentencia &= VariablesGlobales.KComandoActualizaRegistroListaDePrecios_Tipo
            ' The last character of the final fragment is cut off before the condition is added.
            ' For example, with only Nombre and Margen changed: base + Nombre fragment + Margen
            ' fragment, minus one character, + condition. Every fragment therefore needs a
            ' trailing character that may be dropped.
            MySQLSentencia = MySQLSentencia.Substring(0, MySQLSentencia.Length - 1)
            MySQLSentencia &= VariablesGlobales.KComandoActualizaRegistroListaDePrecios_Condición
        End If
        Return MySQLSentencia
    End Function

    '-----------------------------------------------------------------------------------------------------------------------
    '-- FillRecord: Llena, desde MySQL Server, los datos del objetos con los valores obtenidos de la Base de Datos.
    '-- ----------------------------------------------------------------------------------------------------------------------
    '-- Parámetros:
    '-- ➟ Parametros: Estructura de optimización de la "Función" a realizar.
    '-- ➟ Return: 0 -> No se encontraron registros; 1 -> Se encontró el registro solicitado.
    '-----------------------------------------------------------------------------------------------------------------------
    Public Function FillRecord(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
        ' Loads a single header into this object; Precios is not loaded here.
        RaiseEvent EstatusChanged(VariablesGlobales.KRegistroLeyendo)

        FillRecord = 0

        Dim MySqlSentencia As String
        ' Parámetros carries the filter. Without one, every header matches, and the loop below
        ' keeps overwriting this object.
        MySqlSentencia = GetSentenciaSelect(VariablesGlobales.KProcesoListaDePrecios_ProcesoLeyendo, Parámetros)

        Dim MySqlConecta As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConecta)

        Dim MySqlLector As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            MySqlConecta.Open()
            MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            ' Each row overwrites the fields and re-snapshots. With two matching rows, the object
            ' ends holding the second row and the method returns 2.
            Do While MySqlLector.Read()
                Me.FillRecordFromDataReader(MySqlLector)
                Me.InicializaRegistro()
                FillRecord += 1
            Loop

        Catch ExceptionMySql As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
            Throw ExceptionMySql
        Catch ExceptionVisualBasic As Exception
            RaiseEvent EstatusChanged(VariablesGlobales.KRegistrosError)
            Throw ExceptionVisualBasic
        Finally
            If MySqlLector IsNot Nothing Then MySqlLector.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConecta IsNot Nothing Then MySqlConecta.Dispose()
        End Try
        ' Reached only when no exception was thrown.
        RaiseEvent EstatusChanged(VariablesGlobales.KNulo)
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    '-- FillRecordFromDataReader: Lee desde el (MySqlDataReader) el registro recuperado en la Función "FillRecord".
    '-----------------------------------------------------------------------------------------------------------------------
    Public Sub FillRecordFromDataReader(DataReader As MySql.Data.MySqlClient.MySqlDataReader)
        ' Columns are looked up by the KCampoListas names, so the SELECT must return those names;
        ' a missing name makes the reader throw. NULL columns leave the current value. CShort
        ' throws an OverflowException for codes outside the Short range.
        If Not IsDBNull(DataReader(KCampoListasCódigo)) Then Código = CShort(DataReader(KCampoListasCódigo))
        If Not IsDBNull(DataReader(KCampoListasNombre)) Then Nombre = CStr(DataReader(KCampoListasNombre))
        If Not IsDBNull(DataReader(KCampoListasMargen)) Then Margen = CDec(DataReader(KCampoListasMargen))
        ' The stored integer is cast to the enum without a range check, so a value with no
        ' matching member is still kept in Tipo.
        If Not IsDBNull(DataReader(KCampoListasTipo)) Then Tipo = CType(CInt(DataReader(KCampoListasTipo)), ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMargenEnum)
    End Sub

End Class
End Namespace
