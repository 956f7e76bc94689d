' Keeps a list of discount records and loads, updates and deletes them against MySQL as a group.
' FillRecords replaces the list contents with one record per row and snapshots each record so
' later edits can be detected, while FillRecordsForFindRecord returns the rows as a DataTable
' without building records. UpdateRecords and DeleteRecords use one connection and one transaction
' for the whole list, run a statement only for records whose statement text is not empty, and
' commit or roll back everything together. Every method raises the status event on start, on error
' and with an empty string at a normal end.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes

Namespace Database.Módulos.Inventarios.Descuentos

    Public Class Colección

        Inherits List(Of Registro)

        Public Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' Clear runs before the query, so the list is emptied even if the read then fails, and an
        ''' exception partway through leaves only the records added so far.
        ''' </summary>
        Public Overloads Function FillRecords(Optional Parámetros As Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(Leyendo_Registros)

            FillRecords = 0

            Clear()

            Dim Sentencia As String = Registro.GetSentenciaSelect(Tabla_Alias, Parámetros)
            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando = New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()

                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlDataReader.Read

                    ' A new instance per row is needed because the list stores references; reusing
                    ' one object would leave every entry pointing at the last row.
                    Dim Registro As New Registro

                    With Registro

                        .FillRecordFromDataReader(MySqlDataReader)

                        .InicializaRegistro() ' Inicializar el registro original

                    End With

                    Me.Add(Registro)

                End While

                ' Equals the number of rows read, since the list was emptied first.
                FillRecords = Me.Count

            Catch MySqlException As MySqlException

                RaiseEvent EstatusChanged(Error_Leer_Registros)

                Throw MySqlException

            Catch Exception As Exception

                RaiseEvent EstatusChanged(Error_Leer_Registros)

                Throw Exception

            Finally

                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close() ' Cerrar el DataReader

                If MySqlComando IsNot Nothing Then MySqlComando.Dispose() ' Liberar el MySqlComando

                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose() ' Liberar la conexión

            End Try

            RaiseEvent EstatusChanged(Cadena_Vacía)

        End Function

        ''' <summary>
        ''' Loads the rows straight into a DataTable whose columns come from the query result, with
        ''' no records or snapshots built; a query with no rows gives an empty table.
        ''' </summary>
        Public Overloads Function FillRecordsForFindRecord(Optional Parámetros As Parámetros = Nothing) As DataTable

            RaiseEvent EstatusChanged(Leyendo_Registros)

            FillRecordsForFindRecord = New DataTable

            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Tabla_Alias, Parámetros)
            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando = New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()

                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                FillRecordsForFindRecord.Load(MySqlDataReader)

            Catch MySqlException As MySqlException

                RaiseEvent EstatusChanged(Error_Leer_Registros)

                Throw MySqlException

            Catch Exception As Exception

                RaiseEvent EstatusChanged(Error_Leer_Registros)

                Throw Exception

            Finally

                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close() ' Cerrar el DataReader

                If MySqlComando IsNot Nothing Then MySqlComando.Dispose() ' Liberar el MySqlComando

                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose() ' Liberar la conexión

            End Try

            RaiseEvent EstatusChanged(Cadena_Vacía)

        End Function

        ''' <summary>
        ''' Returns the total rows affected over all records, and an empty list returns 0 without
        ''' opening a connection. For example, with three records of which two changed and each
        ''' statement touches one row, two statements run and the result is 2.
        ''' </summary>
        Public Overloads Function UpdateRecords() As Integer

            RaiseEvent EstatusChanged(Actualizando_Registros)

            UpdateRecords = 0

            Dim Sentencia As String = Cadena_Vacía ' Sentencia para actualizar

            If Me.Count > 0 Then

                Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing

                Try

                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction

                    ' One command is created with empty text and reused; its text and parameters
                    ' are replaced for each record, and clearing the parameters first leaves only
                    ' that record's values bound.
                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    For Each Registro As Registro In Me

                        With Registro

                            Sentencia = .GetSentenciaUpdate() ' Obtenemos la cadena de Sentencia para actualizar

                            ' An empty statement means the record is unchanged, so it is skipped
                            ' and adds nothing to the count.
                            If Sentencia <> Cadena_Vacía Then

                                MySqlComando.Parameters.Clear()

                                Registro.AddParámetros(MySqlComando, .RegistroOriginal, Sufijo_Parámetro_Valor_Original)
                                Registro.AddParámetros(MySqlComando, Registro)

                                MySqlComando.CommandText = Sentencia

                                ' Ejecutamos el MySqlComando y obtenemos el número de filas afectadas

                                UpdateRecords += MySqlComando.ExecuteNonQuery

                            End If

                        End With

                    Next

                    ' Snapshots are refreshed only after Commit, so after a rollback every edited
                    ' record still differs from its snapshot and the call can be repeated.
                    MySqlTransacción.Commit()

                    ' Inicializar el registro original para todos los registros que fueron actualizados

                    For Each Registro As Registro In Me

                        Registro.InicializaRegistro()

                    Next

                Catch MySqlException As MySqlException

                    ' A failure on any record undoes the statements already run for earlier
                    ' records, so the update is all or nothing.
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                    RaiseEvent EstatusChanged(Error_Leer_Registros)

                    Throw MySqlException

                Catch Exception As Exception

                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                    RaiseEvent EstatusChanged(Error_Leer_Registros)

                    Throw Exception

                Finally

                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose() ' Liberar el MySqlComando

                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose() ' Liberar la conexión

                End Try

            End If

            RaiseEvent EstatusChanged(Cadena_Vacía)

        End Function

        ''' <summary>
        ''' Unlike the update path, only the current values are bound, with no suffix. The list is
        ''' cleared only after Commit, so after a failure it still holds every record and the
        ''' rollback leaves the table as it was.
        ''' </summary>
        Public Overloads Function DeleteRecords() As Integer

            RaiseEvent EstatusChanged(Eliminando_Registros)

            DeleteRecords = 0

            Dim Sentencia As String = Cadena_Vacía ' Sentencia para eliminar

            If Me.Count > 0 Then

                Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing

                Try

                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction

                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    For Each Registro As Registro In Me

                        With Registro

                            ' The record decides its own delete statement; an empty result skips
                            ' it.
                            Sentencia = Registro.GetSentenciaDelete() ' Obtener la cadena de sentencia para eliminar

                            If Sentencia <> Cadena_Vacía Then

                                MySqlComando.Parameters.Clear()

                                Registro.AddParámetros(MySqlComando, Registro)

                                MySqlComando.CommandText = Sentencia

                                ' Ejecutamos el MySqlComando y obtenemos el número de filas afectadas

                                DeleteRecords += MySqlComando.ExecuteNonQuery

                            End If

                        End With

                    Next

                    MySqlTransacción.Commit()

                    ' Eliminar todos los registros de la colección

                    Me.Clear()

                Catch MySqlException As MySqlException

                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                    RaiseEvent EstatusChanged(Error_Leer_Registros)

                    Throw MySqlException

                Catch Exception As Exception

                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                    RaiseEvent EstatusChanged(Error_Leer_Registros)

                    Throw Exception

                Finally

                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose() ' Liberar el MySqlComando

                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose() ' Liberar la conexión

                End Try

            End If

            RaiseEvent EstatusChanged(Cadena_Vacía)

        End Function

    End Class

End Namespace
