' Declares the column and table-name constants and properties for the "mensajes" table, plus a
' list of records that reads and writes that table over MySQL. Each Colección method opens its own
' connection from the global connection string and raises EstatusChanged with a working status at
' the start, an error status on failure, and an empty string on success. FillRecords builds one
' Registro per row and adds it to the list. FillRecordsForFindRecord returns a DataTable and
' leaves the list alone. UpdateRecords sends one UPDATE per item in a single transaction, then
' initializes every item, but only after the commit.
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Comunes.Mensajes
    ''' <summary>
    ''' Clases designadas para el manejo de datos residentes en la base de datos.
    ''' </summary>
    Public Class Estructura

#Region "Atributos"

        ''' <summary>
        ''' The column list comes in three forms: plain, find-record (captioned Código, Nombre,
        ''' Contenido) and report (prefixed Mensajes_). The WithAlias forms hold a literal [Alias]
        ''' token in place of a table alias, and nothing here replaces it.
        ''' </summary>
        Public Const TableName As String = "mensajes"
        Public Const ListaCampos As String = "men_cod,men_nom,men_con"
        Public Const ListaCamposForFindRecord As String = "men_cod AS Código,men_nom AS Nombre,men_con AS Contenido"
        Public Const ListaCamposForReports As String = "men_cod AS Mensajes_Código,men_nom AS Mensajes_Nombre,men_con AS Mensajes_Contenido"
        Public Const ListaCamposWithAlias As String = "[Alias].men_cod,[Alias].men_nom,[Alias].men_con"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].men_cod AS [Alias]_Código,[Alias].men_nom AS [Alias]_Nombre,[Alias].men_con AS [Alias]_Contenido"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].men_cod AS [Alias]_Mensajes_Código,[Alias].men_nom AS [Alias]_Mensajes_Nombre,[Alias].men_con AS [Alias]_Mensajes_Contenido"

#End Region

#Region "Propiedades Públicas"

        ''' <summary>
        ''' The three properties follow the column order in ListaCampos: men_cod, men_nom, men_con.
        ''' </summary>
        Public Property Código() As Integer

        Public Property Nombre() As String

        Public Property Contenido() As String

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Asigna los valores por defecto al objeto desde donde se invoca
        ''' </summary>
        Public Sub New()
        End Sub

#End Region

    End Class
    ''' <summary>
    ''' Colección de clases designadas para el manejo de datos residentes en la base de datos.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

#Region "Eventos"

#Region "EstatusChanged"

        ''' <summary>
        ''' The final empty-string status is raised only when a method ends without an exception, so
        ''' a listener that sees an error status will not see it cleared afterwards.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#End Region

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Asigna los valores por defecto al objeto desde donde se invoca
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Obtiene y llena los datos del registro requerido
        ''' </summary>
        ''' <param name="Parámetros">Colección de objetos Parámetro bajo los cuales se filtrarán los datos que serán obtenidos de la base de datos.</param>
        ''' <returns>Número de registros obtenidos</returns>
        Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) _
                                    As Integer

            RaiseEvent EstatusChanged(My.Resources.Estatus_Consultando_Registros)

            Dim intNúmeroRegistrosProcesados As Integer = 0

            ' Clearing first means the list holds only this query's rows. Rows are added inside
            ' the loop, so a failure part way through leaves the rows read so far in the list.
            Clear()

            Dim strSQL As String = Registro.GetSentenciaSelect(My.Resources.CAMPO_tblErrores_Nombre, Parámetros)
            Dim MySqlconexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySQLConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(strSQL, MySqlconexión)
            Dim MySqlLeerDatos As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try

                MySqlconexión.Open()

                ' With CloseConnection, closing the reader in Finally also closes the connection
                ' before it is disposed.
                MySqlLeerDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                Do While MySqlLeerDatos.Read

                    ' A new instance for each row keeps every list entry a separate object.
                    ' Reusing one instance would make all entries point to the last row.
                    Dim Registro As New Registro

                    '
                    'Se llena el registro
                    '
                    Registro.FillRecordFromDataReader(MySqlLeerDatos)

                    '
                    'El objeto se inicializa
                    '
                    Registro.InicializaRegistro()

                    '
                    'Se agrega el registro a la entidad
                    '
                    Add(Registro)

                Loop

                '
                'Establece el número total de registros procesados
                '
                intNúmeroRegistrosProcesados = Count

            Catch ex As MySql.Data.MySqlClient.MySqlException

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Catch ex As Exception

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Finally

                ' Cleanup runs on both success and failure: first the reader (which closes the
                ' connection), then the command, then the connection.
                If MySqlLeerDatos IsNot Nothing Then

                    MySqlLeerDatos.Close()

                End If

                If MySqlComando IsNot Nothing Then

                    MySqlComando.Dispose()

                End If

                If MySqlconexión IsNot Nothing Then

                    MySqlconexión.Dispose()

                End If

            End Try

            RaiseEvent EstatusChanged(My.Resources.Cadena_vacía)

            Return intNúmeroRegistrosProcesados

        End Function

        ''' <summary>
        ''' Loads the rows straight into a DataTable and never touches the list's contents. If no
        ''' rows match, it returns an empty table, not Nothing.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable

            RaiseEvent EstatusChanged(My.Resources.Estatus_Consultando_Registros)

            Dim Resultados As New DataTable
            Dim strSQL As String = Registro.GetSentenciaSelectForFindRecord(My.Resources.CAMPOS_PARA_BÚSQUEDA_tblErrores_Estructura, Parámetros)
            Dim MySqlconexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySQLConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(strSQL, MySqlconexión)
            Dim MySqlLeerDatos As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try

                MySqlconexión.Open()

                MySqlLeerDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Load reads the reader to its end, so the reader has no rows left when Finally
                ' closes it.
                Resultados.Load(MySqlLeerDatos)

            Catch ex As MySql.Data.MySqlClient.MySqlException

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Catch ex As Exception

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Finally

                If MySqlLeerDatos IsNot Nothing Then

                    MySqlLeerDatos.Close()

                End If

                If MySqlComando IsNot Nothing Then

                    MySqlComando.Dispose()

                End If

                If MySqlconexión IsNot Nothing Then

                    MySqlconexión.Dispose()

                End If

            End Try

            RaiseEvent EstatusChanged(My.Resources.Cadena_vacía)

            Return Resultados

        End Function

        ''' <summary>
        ''' Actualiza los registros de la colección en las tablas asociadas por la llave original.
        ''' </summary>
        ''' <returns>Número de registros procesados</returns>
        Public Function UpdateRecords() As Integer

            RaiseEvent EstatusChanged(My.Resources.Estatus_Actualizando_Registros)

            Dim intNúmeroRegistrosProcesados As Integer = 0
            Dim strSQL As String = My.Resources.Cadena_vacía

            ' An empty collection opens no connection and returns 0, but both the working status
            ' and the empty status are still raised.
            If Count > 0 Then

                Dim MySqlconexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySQLConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing

                Try

                    MySqlconexión.Open()
                    MySqlTransacción = MySqlconexión.BeginTransaction
                    ' The command is created after BeginTransaction so it runs inside the
                    ' transaction. The same command is reused for every item, which is why its
                    ' parameters are cleared on each pass.
                    MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(strSQL, MySqlconexión, MySqlTransacción)

                    For Each Dato As Registro In Me

                        strSQL = Dato.GetSentenciaUpdate()

                        If strSQL <> My.Resources.Cadena_vacía Then

                            MySqlComando.Parameters.Clear()
                            ' Each item adds two parameter sets to the command. The
                            ' RegistroOriginal values get the where suffix, and the current values
                            ' get no suffix, so one statement can hold both the old and the new
                            ' values of the same fields.
                            Registro.AddParámetros(MySqlComando, Dato.RegistroOriginal, ZenriTor.Core.Database.Constantes.SufijoParámetrosWhere)
                            Registro.AddParámetros(MySqlComando, Dato, My.Resources.Cadena_vacía)

                            MySqlComando.CommandText = strSQL

                            '
                            'Incrementamos el número de registros procesados
                            '
                            intNúmeroRegistrosProcesados = intNúmeroRegistrosProcesados + MySqlComando.ExecuteNonQuery

                        End If

                    Next

                    ' Confirma la transacción.
                    MySqlTransacción.Commit()

                    '
                    'Restauramos el estado de todos objetos de la colección
                    '
                    For Each Dato As Registro In Me

                        ' Items are initialized only after the commit. If any statement fails, the
                        ' whole transaction is rolled back and no item is initialized.
                        Dato.InicializaRegistro()

                    Next

                Catch ex As MySql.Data.MySqlClient.MySqlException

                    If MySqlTransacción IsNot Nothing Then

                        MySqlTransacción.Rollback()

                    End If

                    RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                    ' The catch blocks only roll back when the transaction was started, so a
                    ' failure in Open skips the rollback and still raises the error status.
                    Throw ex

                Catch ex As Exception

                    If MySqlTransacción IsNot Nothing Then

                        MySqlTransacción.Rollback()

                    End If

                    RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                    Throw ex

                Finally

                    If MySqlComando IsNot Nothing Then

                        MySqlComando.Dispose()

                    End If

                    If MySqlconexión IsNot Nothing Then

                        MySqlconexión.Dispose()

                    End If

                End Try

            End If

            RaiseEvent EstatusChanged(My.Resources.Cadena_vacía)

            ' The return value is always 0 for an empty collection, and otherwise it is the
            ' committed sum of affected rows.
            Return intNúmeroRegistrosProcesados

        End Function

#End Region

    End Class
End Namespace
