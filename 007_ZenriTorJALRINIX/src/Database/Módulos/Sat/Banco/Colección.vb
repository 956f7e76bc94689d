' Holds a list of Sat.Banco records and moves them to and from MySQL as a group. FillRecords
' replaces the list with one Registro per row read, and snapshots each one with InicializaRegistro
' so its RegistroOriginal matches what was loaded. UpdateRecords later compares every item against
' that snapshot, writes only the changed rows, and snapshots again. DeleteRecords removes every
' listed row and empties the list. FillRecordsForFindRecord returns a separate DataTable for
' search screens without touching the list. Every method opens its own connection and reports
' progress through EstatusChanged, ending with an empty status on success.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Sat.Banco
    Public Class Colección : Inherits List(Of Registro)

#Region "EstatusChanged"
        ''' <summary>
        ''' Raised with a localized status text when an operation starts or fails, and with an empty
        ''' string when it ends normally; on failure the empty-string event is not raised because
        ''' the exception is rethrown first.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)
#End Region

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Parámetros is passed through to the shared select builder, so Nothing yields the select
        ''' without extra filtering. Returns the number of rows loaded, e.g. 4 when the query yields
        ''' 4 rows.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_CargandoRegistros)

            Dim NúmeroRegistros = 0

            ' Emptied before querying, so a failed read leaves only the rows added before the
            ' error, and a query with no rows leaves the list empty and returns 0.
            Clear()

            Dim SentenciaSelect As String = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(SentenciaSelect, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()

                ' CloseConnection makes closing the reader also close the connection.
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                Dim NuevoRegistro As Registro
                Do While MySqlLector.Read

                    NuevoRegistro = New Registro
                    NuevoRegistro.FillRecordFromDataReader(MySqlLector)
                    ' The snapshot is taken right after filling, so a freshly loaded record has no
                    ' pending changes and GetSentenciaUpdate returns an empty statement for it.
                    NuevoRegistro.InicializaRegistro()

                    Add(NuevoRegistro)

                Loop

                NúmeroRegistros = Count

            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw MySqlException
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw ex
            Finally
                If Not IsNothing(MySqlLector) Then
                    MySqlLector.Close()
                End If
                If Not IsNothing(MySqlComando) Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(CadenaVacía)

            Return NúmeroRegistros

        End Function

        ''' <summary>
        ''' Uses the find-record column list, whose aliases become the DataTable column names
        ''' (Código, Nombre); the list itself is not modified.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable

            RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_CargandoRegistros)

            Dim DataTable As New DataTable

            Dim SentenciaSelect As String = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForFindRecord, Parámetros)

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(SentenciaSelect, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()

                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                DataTable.Load(MySqlLector)

            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw MySqlException
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw ex
            Finally
                If Not IsNothing(MySqlLector) Then
                    MySqlLector.Close()
                End If
                If Not IsNothing(MySqlComando) Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(CadenaVacía)

            Return DataTable

        End Function

        ''' <summary>
        ''' Writes every changed item inside one transaction, so either all updates commit or none
        ''' do. Returns the summed affected-row count; e.g. three items with only one renamed run
        ''' one UPDATE and return 1 if its row is found. An empty list opens no connection and
        ''' returns 0.
        ''' </summary>
        Public Function UpdateRecords() As Integer

            RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ActualizandoLosRegistros)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = ""

            If Count > 0 Then

                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing

                Try

                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction

                    ' One command is reused for every item; its text and parameters are replaced
                    ' per record, so the empty initial Sentencia is never executed.
                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    For Each RegistroActual As Registro In Me

                        Sentencia = RegistroActual.GetSentenciaUpdate()

                        ' Unchanged items yield an empty statement and are skipped.
                        If Not Sentencia = CadenaVacía Then

                            MySqlComando.Parameters.Clear()

                            ' The original values bind the WHERE key with the Original suffix, and
                            ' the current values bind the SET placeholders, so a record whose code
                            ' was edited is still found by its old code.
                            Registro.AddParámetros(MySqlComando, RegistroActual.RegistroOriginal, ParamSufijo.Original)
                            Registro.AddParámetros(MySqlComando, RegistroActual)

                            MySqlComando.CommandText = Sentencia

                            NúmeroRegistros += MySqlComando.ExecuteNonQuery

                        End If

                    Next RegistroActual

                    MySqlTransacción.Commit()

                    ' Snapshots are refreshed only after the commit, so a rolled-back batch keeps
                    ' its pending changes and a retry issues the same updates.
                    For Each RegistroActual As Registro In Me
                        RegistroActual.InicializaRegistro()
                    Next RegistroActual

                Catch MySqlException As MySqlException
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                    Throw MySqlException
                Catch ex As Exception
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                    Throw ex
                Finally
                    If Not IsNothing(MySqlComando) Then
                        MySqlComando.Dispose()
                    End If
                    If Not IsNothing(MySqlConexión) Then
                        MySqlConexión.Dispose()
                    End If
                End Try

            End If

            RaiseEvent EstatusChanged(CadenaVacía)

            Return NúmeroRegistros

        End Function

        ''' <summary>
        ''' Deletes each listed record by its current Código within one transaction and, after the
        ''' commit, empties the list; returns the summed affected rows, or 0 for an empty list.
        ''' </summary>
        Public Function DeleteRecords() As Integer

            RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_EliminandoLosRegistros)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = ""

            If Count > 0 Then

                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing

                Try

                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction

                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    For Each RegistroActual As Registro In Me

                        ' The delete text is the same for every record; only the bound parameters
                        ' change per iteration.
                        Sentencia = Registro.GetSentenciaDelete()

                        If Not Sentencia = CadenaVacía Then

                            MySqlComando.Parameters.Clear()

                            Registro.AddParámetros(MySqlComando, RegistroActual)

                            MySqlComando.CommandText = Sentencia

                            NúmeroRegistros += MySqlComando.ExecuteNonQuery

                        End If

                    Next RegistroActual

                    MySqlTransacción.Commit()

                    ' Cleared only after a successful commit; on failure the rollback leaves both
                    ' the table and the list as they were.
                    Clear()

                Catch MySqlException As MySqlException
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                    Throw MySqlException
                Catch ex As Exception
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                    Throw ex
                Finally
                    If Not IsNothing(MySqlComando) Then
                        MySqlComando.Dispose()
                    End If
                    If Not IsNothing(MySqlConexión) Then
                        MySqlConexión.Dispose()
                    End If
                End Try

            End If

            RaiseEvent EstatusChanged(CadenaVacía)

            Return NúmeroRegistros

        End Function

    End Class
End Namespace
