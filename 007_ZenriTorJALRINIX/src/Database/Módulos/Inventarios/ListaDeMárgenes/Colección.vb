' Holds a list of Registro records and keeps it in step with MySQL. FillRecords replaces the
' list's contents from a SELECT, while FillRecordsForFindRecord returns rows as a DataTable and
' leaves the list untouched. UpdateRecords and DeleteRecords write the list back, each inside one
' transaction. Whenever a method reaches the database it opens its own connection from the global
' connection string and disposes of it before returning. EstatusChanged reports a working status
' first, then a done status on success or a failure status just before the exception is rethrown,
' so listeners never see the done status after an error.
Namespace Database.Módulos.Inventarios.ListaDeMárgenes
    Public Class Colección : Inherits List(Of Registro)

        ''' <summary>
        ''' Raised with one of the Database.Estatus strings at the start of each operation, at its
        ''' successful end, and on failure before the rethrow.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#Region "CRUD"
        ' SELECT
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(Database.Estatus.Leyendo)
            Dim RegistrosLeídos As Integer = 0
            ' The list is emptied before the query runs, so a call never appends to earlier
            ' results; if reading fails partway, the records already added stay in the list.
            Me.Clear()
            Dim SQLSelect As String = Database.Módulos.Inventarios.ListaDeMárgenes.Registro.GetSentenciaSelect(, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlCommand As New MySql.Data.MySqlClient.MySqlCommand(SQLSelect, MySqlConexión)
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection makes closing the reader in Finally also close the connection;
                ' the Dispose call afterwards still runs in every case.
                MySqlDataReader = MySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
                Dim RegistroLeído As ListaDeMárgenes.Registro
                Do While MySqlDataReader.Read
                    RegistroLeído = New Registro
                    RegistroLeído.FillRecordFromDataReader(MySqlDataReader)
                    ' Runs right after each record is loaded from the reader, so every record
                    ' enters the list already initialised.
                    RegistroLeído.InicializaRegistro()
                    Me.Add(RegistroLeído)
                Loop
                ' Taken from Count rather than a loop counter; this matches because the list was
                ' cleared at the start.
                RegistrosLeídos = Me.Count
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(Database.Estatus.Lista_de_Precios_No_existe)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(Database.Estatus.Lista_de_Precios_No_existe)
                Throw Exception
            Finally
                If MySqlDataReader IsNot Nothing Then
                    MySqlDataReader.Close()
                End If
                If MySqlCommand IsNot Nothing Then
                    MySqlCommand.Dispose()
                End If
                MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Database.Estatus.Leído)
            Return RegistrosLeídos
        End Function

        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(Database.Estatus.Leyendo)
            Dim Tabla As New DataTable
            Dim SQLSelect As String = Database.Módulos.Inventarios.ListaDeMárgenes.Registro.GetSentenciaSelectForFindRecord(, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlCommand As New MySql.Data.MySqlClient.MySqlCommand(SQLSelect, MySqlConexión)
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlDataReader = MySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
                ' DataTable.Load builds the columns from the reader's result set, so the table's
                ' shape follows whatever GetSentenciaSelectForFindRecord selects.
                Tabla.Load(MySqlDataReader)
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(Database.Estatus.Lista_de_Precios_No_existe)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(Database.Estatus.Lista_de_Precios_No_existe)
                Throw Exception
            Finally
                If MySqlDataReader IsNot Nothing Then
                    MySqlDataReader.Close()
                End If
                If MySqlCommand IsNot Nothing Then
                    MySqlCommand.Dispose()
                End If
                MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Database.Estatus.Leído)
            Return Tabla
        End Function

        ' INSERT Y UPDATE
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(Database.Estatus.Actualizando)
            Dim RegistrosInsertados As Integer = 0
            ' Seeds the command text with the Actualizado status string, which also serves below
            ' as the value meaning "no UPDATE for this record".
            Dim SQLSentence As String = Database.Estatus.Actualizado
            ' An empty list opens no connection: the method still raises Actualizando and
            ' Actualizado and returns 0.
            If 0 < Me.Count Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransaction As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    ' One transaction covers every record, so any failure rolls back all updates
                    ' and inserts made so far in this call.
                    MySqlTransaction = MySqlConexión.BeginTransaction
                    MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(SQLSentence, MySqlConexión, MySqlTransaction)
                    For Each RegistroImportado As Registro In Me
                        SQLSentence = RegistroImportado.GetSentenciaUpdate
                        ' Records whose GetSentenciaUpdate returns the Actualizado string are
                        ' skipped and add nothing to the count.
                        If SQLSentence <> Database.Estatus.Actualizado Then
                            ' Counted per record so the check below sees only this record's UPDATE
                            ' result; the returned count adds up every record written.
                            Dim AfectadosRegistro As Integer = 0
                            MySqlCommand.Parameters.Clear()
                            ' WHERE values come from the record's RegistroOriginal and SET values
                            ' from the record itself, so the row is located by the values it had
                            ' before editing.
                            Registro.AddParámetros(MySqlCommand, RegistroImportado.RegistroOriginal, Database.Estatus.Where)
                            Registro.AddParámetros(MySqlCommand, RegistroImportado, Database.Estatus.Actualizado)
                            MySqlCommand.CommandText = SQLSentence
                            AfectadosRegistro = MySqlCommand.ExecuteNonQuery
                            RegistrosInsertados += AfectadosRegistro
                            ' The UPDATE found no matching row, so the same parameter set is
                            ' reused with the INSERT text. Example: with three records, one
                            ' skipped, one updating 1 row and one matching 0 rows then inserted,
                            ' the result is 0 + 1 + 1 = 2.
                            If AfectadosRegistro = 0 Then
                                SQLSentence = Registro.GetSentenciaInsert
                                MySqlCommand.CommandText = SQLSentence
                                RegistrosInsertados += MySqlCommand.ExecuteNonQuery
                            End If
                        End If
                    Next
                    MySqlTransaction.Commit()
                    ' Runs only after Commit, so a rolled-back batch leaves every record as it was
                    ' before the call.
                    For Each RegistroImportado As Registro In Me
                        RegistroImportado.InicializaRegistro()
                    Next
                Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransaction IsNot Nothing Then
                        MySqlTransaction.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Database.Estatus.Lista_de_Precios_No_disponible_para_actualizar)
                    Throw MySqlException
                Catch Exception As Exception
                    If MySqlTransaction IsNot Nothing Then
                        MySqlTransaction.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Database.Estatus.Lista_de_Precios_No_disponible_para_actualizar)
                    Throw Exception
                Finally
                    If MySqlCommand IsNot Nothing Then
                        MySqlCommand.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged(Database.Estatus.Actualizado)
            Return RegistrosInsertados
        End Function

        ' DELETE
        Public Function DeleteRecords() As Integer
            RaiseEvent EstatusChanged(Database.Estatus.Eliminando)
            Dim RegistrosEliminados As Integer = 0
            Dim SQLSentence As String = Database.Estatus.Eliminado
            ' An empty list opens no connection: the method still raises Eliminando and Eliminado
            ' and returns 0.
            If 0 < Me.Count Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransaction As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySqlTransaction = MySqlConexión.BeginTransaction
                    MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(SQLSentence, MySqlConexión, MySqlTransaction)
                    For Each RegistroImportado As Registro In Me
                        ' The DELETE text is the same shared sentence for every record; only the
                        ' parameters added below differ between records. If it equals the
                        ' Eliminado string, no record is deleted.
                        SQLSentence = Registro.GetSentenciaDelete
                        If SQLSentence <> Database.Estatus.Eliminado Then
                            MySqlCommand.Parameters.Clear()
                            Registro.AddParámetros(MySqlCommand, RegistroImportado, Database.Estatus.Eliminado)
                            MySqlCommand.CommandText = SQLSentence
                            ' Adds the rows each DELETE removed, so a record with no matching row
                            ' adds 0 and raises no error.
                            RegistrosEliminados += MySqlCommand.ExecuteNonQuery
                        End If
                    Next
                    MySqlTransaction.Commit()
                    ' The list is emptied only after a successful commit; on rollback it keeps
                    ' every record, so the call can be repeated.
                    Me.Clear()
                Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransaction IsNot Nothing Then
                        MySqlTransaction.Rollback()
                    End If
                    ' This status and the one on the next catch are the same, so listeners cannot
                    ' tell a MySQL error from any other failure by the status alone.
                    RaiseEvent EstatusChanged(Database.Estatus.Lista_de_Precios_No_disponible_para_eliminar)
                    Throw MySqlException
                Catch Exception As Exception
                    If MySqlTransaction IsNot Nothing Then
                        MySqlTransaction.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Database.Estatus.Lista_de_Precios_No_disponible_para_eliminar)
                    Throw Exception
                Finally
                    If MySqlCommand IsNot Nothing Then
                        MySqlCommand.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged(Database.Estatus.Eliminado)
            Return RegistrosEliminados
        End Function

#End Region

    End Class
End Namespace
