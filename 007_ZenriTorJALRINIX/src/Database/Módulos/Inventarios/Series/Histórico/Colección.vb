' Loads, saves and deletes history rows in MySQL, holding them as a list of Registro objects.
' FillRecords replaces the list with one Registro per row read, while FillRecordsForFindRecord
' returns rows in a separate DataTable and leaves the list alone. UpdateRecords and DeleteRecords
' each walk the list inside one transaction, asking every Registro for its own statement and
' parameters, so a failure on any record rolls back the whole batch. Each method opens and
' disposes its own connection built from EstructuraGlobal.MySqlConexión and reports progress
' through EstatusChanged.
Imports ZenriTor.Core.Database
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Inventarios.Series.Histórico
    ''' <summary>
    ''' As a List(Of Registro), the collection is itself the working set: UpdateRecords and
    ''' DeleteRecords act on whatever it holds, including records callers add or remove directly.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

#Region "Eventos"

        ''' <summary>
        ''' Raised with a progress message when a method starts and with
        ''' AppQueriesSQL.EscenarioVacio when it ends. On failure, AppMessages.TECargarInformación
        ''' is raised just before the rethrow and the closing EscenarioVacio is not raised, so a
        ''' listener keeps the error text.
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)

#End Region

#Region "Métodos Públicos"

        ''' <summary>
        ''' Returns Count after the loop, which is the number of rows loaded; an empty result leaves
        ''' the list empty and returns 0.
        ''' </summary>
        Public Function FillRecords(Optional Parámetros As Parámetros = Nothing) As Integer
            Dim Total As Integer
            Dim Sentencia As String
            Dim MySqlConnection As MySqlConnection
            Dim MySqlCommand As MySqlCommand
            Dim MySqlDataReader As MySqlDataReader
            Dim Registro As Registro

            RaiseEvent EstatusChanged(AppMessages.IMCargandoInformación)
            Total = 0
            ' The list is emptied before the query runs and outside the Try, so a failed query
            ' leaves the caller with an empty list, not the previous contents.
            Clear()
            Sentencia = Registro.GetSentenciaSelect(AppQueriesSQL.Select.SCRecordSet, Parámetros)

            MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            MySqlCommand = New MySqlCommand(Sentencia, MySqlConnection)
            MySqlDataReader = Nothing

            Try
                MySqlConnection.Open()
                ' CloseConnection makes closing the reader close the connection too; the Finally
                ' still disposes the connection for the case where Open succeeds but ExecuteReader
                ' throws.
                MySqlDataReader = MySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlDataReader.Read()
                    Registro = New Registro()
                    Registro.FillRecordFromDataReader(MySqlDataReader)
                    ' Each record is initialized right after being filled; UpdateRecords calls
                    ' InicializaRegistro again only after a successful commit.
                    Registro.InicializaRegistro()
                    Add(Registro)
                Loop
                Total = Count
            Catch e As MySqlException
                RaiseEvent EstatusChanged(AppMessages.TECargarInformación)
                Throw e
            Catch e As Exception
                RaiseEvent EstatusChanged(AppMessages.TECargarInformación)
                Throw e
            Finally
                If Not MySqlDataReader Is Nothing Then
                    MySqlDataReader.Close()
                End If

                If Not MySqlCommand Is Nothing Then
                    MySqlCommand.Dispose()
                End If

                If Not MySqlConnection Is Nothing Then
                    MySqlConnection.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(AppQueriesSQL.EscenarioVacio)

            Return Total
        End Function

        ''' <summary>
        ''' Leaves the list untouched and returns a new DataTable whose columns come from the
        ''' reader's schema; zero rows gives a table with columns but no rows.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional Parámetros As Parámetros = Nothing) As DataTable
            Dim RecordSet As DataTable
            Dim Sentencia As String
            Dim MySqlConnection As MySqlConnection
            Dim MySqlCommand As MySqlCommand
            Dim MySqlDataReader As MySqlDataReader

            RaiseEvent EstatusChanged(AppMessages.IMCargandoInformación)
            RecordSet = New DataTable
            Sentencia = Registro.GetSentenciaSelectForFindRecord(AppQueriesSQL.Select.SCFindRecordSet, Parámetros)

            MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            MySqlCommand = New MySqlCommand(Sentencia, MySqlConnection)
            MySqlDataReader = Nothing

            Try
                MySqlConnection.Open()
                MySqlDataReader = MySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
                RecordSet.Load(MySqlDataReader)
            Catch e As MySqlException
                RaiseEvent EstatusChanged(AppMessages.TECargarInformación)
                Throw e
            Catch e As Exception
                RaiseEvent EstatusChanged(AppMessages.TECargarInformación)
                Throw e
            Finally
                If Not MySqlDataReader Is Nothing Then
                    MySqlDataReader.Close()
                End If

                If Not MySqlCommand Is Nothing Then
                    MySqlCommand.Dispose()
                End If

                If Not MySqlConnection Is Nothing Then
                    MySqlConnection.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(AppQueriesSQL.EscenarioVacio)

            Return RecordSet
        End Function

        ''' <summary>
        ''' Returns the sum of affected-row counts, not the number of records. An empty list opens
        ''' no connection and returns 0. Example: three records, one returning an empty statement
        ''' and two each updating one row, gives 2.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            Dim Total As Integer
            Dim Sentencia As String
            Dim MySqlConnection As MySqlConnection
            Dim MySqlTransaction As MySqlTransaction
            Dim MySqlCommand As MySqlCommand
            Dim Registro As Registro

            RaiseEvent EstatusChanged(AppMessages.IMGuardandoInformación)
            Total = 0
            Sentencia = AppQueriesSQL.EscenarioVacio

            If Count > 0 Then
                MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                MySqlTransaction = Nothing
                MySqlCommand = Nothing

                Try
                    MySqlConnection.Open()
                    MySqlTransaction = MySqlConnection.BeginTransaction()
                    MySqlCommand = New MySqlCommand(Sentencia, MySqlConnection, MySqlTransaction)

                    For Each Registro In Me
                        Sentencia = Registro.GetSentenciaUpdate()
                        If Sentencia <> AppQueriesSQL.EscenarioVacio Then
                            ' One command is reused for every record, so the previous record's
                            ' parameters must be cleared before the next record adds its own.
                            MySqlCommand.Parameters.Clear()
                            ' Binds two sets: the original values under
                            ' AppQueriesSQL.PrefijoOriginal and the current values with no prefix,
                            ' so the statement can refer to both.
                            Registro.AddParámetros(MySqlCommand, Registro.RegistroOriginal, AppQueriesSQL.PrefijoOriginal)
                            Registro.AddParámetros(MySqlCommand, Registro, AppQueriesSQL.EscenarioVacio)
                            MySqlCommand.CommandText = Sentencia
                            Total += MySqlCommand.ExecuteNonQuery()
                        End If
                    Next

                    ' Commit runs only after every record has executed; an exception on any record
                    ' rolls back all earlier updates in the batch.
                    MySqlTransaction.Commit()

                    ' Records are reinitialized only after the commit, so after a rollback they
                    ' keep their prior state and can be saved again.
                    For Each Registro In Me
                        Registro.InicializaRegistro()
                    Next
                Catch e As MySqlException
                    If Not MySqlTransaction Is Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(AppMessages.TECargarInformación)
                    Throw e
                Catch e As Exception
                    If Not MySqlTransaction Is Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(AppMessages.TECargarInformación)
                    Throw e
                Finally
                    If Not MySqlCommand Is Nothing Then MySqlCommand.Dispose()
                    If Not MySqlConnection Is Nothing Then MySqlConnection.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(AppQueriesSQL.EscenarioVacio)

            Return Total
        End Function

        Public Function DeleteRecords() As Integer
            Dim Total As Integer
            Dim Sentencia As String
            Dim MySqlConnection As MySqlConnection
            Dim MySqlTransaction As MySqlTransaction
            Dim MySqlCommand As MySqlCommand
            Dim Registro As Registro

            RaiseEvent EstatusChanged(AppMessages.IMEliminandoInformación)
            Total = 0
            Sentencia = AppQueriesSQL.EscenarioVacio

            If Count > 0 Then
                MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                MySqlTransaction = Nothing
                MySqlCommand = Nothing

                Try
                    MySqlConnection.Open()
                    MySqlTransaction = MySqlConnection.BeginTransaction()
                    MySqlCommand = New MySqlCommand(Sentencia, MySqlConnection, MySqlTransaction)

                    For Each Registro In Me
                        Sentencia = Registro.GetSentenciaDelete()
                        If Sentencia <> AppQueriesSQL.EscenarioVacio Then
                            MySqlCommand.Parameters.Clear()
                            ' Only the current values are bound, with no prefix; the original
                            ' values are not used for deletes.
                            Registro.AddParámetros(MySqlCommand, Registro, AppQueriesSQL.EscenarioVacio)
                            MySqlCommand.CommandText = Sentencia
                            Total += MySqlCommand.ExecuteNonQuery()
                        End If
                    Next

                    MySqlTransaction.Commit()
                    ' The list is cleared only after a successful commit, dropping every record,
                    ' including those skipped for an empty statement; after a rollback the list is
                    ' unchanged.
                    Me.Clear()
                Catch e As MySqlException
                    If Not MySqlTransaction Is Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(AppMessages.TECargarInformación)
                    Throw e
                Catch e As Exception
                    If Not MySqlTransaction Is Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(AppMessages.TECargarInformación)
                    Throw e
                Finally
                    If Not MySqlCommand Is Nothing Then MySqlCommand.Dispose()
                    If Not MySqlConnection Is Nothing Then MySqlConnection.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(AppQueriesSQL.EscenarioVacio)

            Return Total
        End Function

#End Region

    End Class
End Namespace
