' Keeps a list of series records and moves them between MySQL and memory as a batch. FillRecords
' replaces the list's contents and takes a baseline copy of each new record. UpdateRecords and
' DeleteRecords walk the list inside one transaction, so the pending statements either all commit
' or are all rolled back. Each operation opens its own connection from the global settings and
' raises EstatusChanged at its start, with cLM on failure, and with cHN at its end.
Namespace Database.Módulos.Inventarios.Series
    Public Class Colección
        Inherits List(Of Registro)

#Region " Eventos "

        Public Event EstatusChanged(Estatus As String)

#End Region

#Region " Métodos para Database "

        ''' <summary>
        ''' Clears the list first, so a failure partway through leaves it empty or partly filled.
        ''' Returns the final Count, which equals the number of rows read.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(cGG)

            Dim NumRegistrosConsultados As Integer = 0
            Me.Clear()

            Dim Sentencia As String = Registro.GetSentenciaSelect(, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            ' Parámetros goes both into the statement text and, through AgregarValores, onto the
            ' command itself.
            ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                Do While DataReader.Read
                    Dim Registro As New Registro
                    Registro.FillRecordFromDataReader(DataReader)
                    ' Each row gets its own Registro with an immediate baseline copy, so
                    ' UpdateRecords can later detect edits.
                    Registro.InicializaRegistro()
                    Me.Add(Registro)
                Loop
                NumRegistrosConsultados = Me.Count
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then DataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(cHN)

            Return NumRegistrosConsultados
        End Function

        ''' <summary>
        ''' Loads the find-record select straight into a DataTable. The list itself is neither
        ''' cleared nor filled.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(cGG)

            Dim Tabla As New DataTable

            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                Tabla.Load(DataReader)
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then DataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(cHN)

            Return Tabla
        End Function

        ''' <summary>
        ''' Runs an update for each record whose GetSentenciaUpdate reports a change and returns the
        ''' sum of affected rows. All updates share one transaction and one command. An empty list
        ''' opens no connection and returns 0.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(cGK)

            Dim NumRegistrosAfectados As Integer = 0

            Dim Sentencia As String = cHN
            If Me.Count > 0 Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                    For Each Registro As Registro In Me
                        Sentencia = Registro.GetSentenciaUpdate()
                        If Sentencia <> cHN Then
                            ' The command object is reused across iterations, so its parameters
                            ' must be cleared for each record.
                            MySqlComando.Parameters.Clear()
                            Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, cOA)
                            Registro.AddParámetros(MySqlComando, Registro)
                            MySqlComando.CommandText = Sentencia
                            NumRegistrosAfectados += MySqlComando.ExecuteNonQuery()
                        End If
                    Next
                    ' Baselines are refreshed only after the commit. After a rollback, every
                    ' record keeps its old baseline and the same edits can be retried.
                    MySqlTransacción.Commit()
                    For Each Registro As Registro In Me
                        Registro.InicializaRegistro()
                    Next
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(cLM)
                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(cLM)
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(cHN)

            Return NumRegistrosAfectados
        End Function

        ''' <summary>
        ''' Deletes every listed record in one transaction and empties the list only after the
        ''' commit. On failure the list is kept as it was.
        ''' </summary>
        Public Function DeleteRecords() As Integer
            RaiseEvent EstatusChanged(cHI)

            Dim NumRegistrosAfectados As Integer = 0

            Dim Sentencia As String = cHN
            If Me.Count > 0 Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                    For Each Registro As Registro In Me
                        Sentencia = Registro.GetSentenciaDelete()
                        If Sentencia <> cHN Then
                            MySqlComando.Parameters.Clear()
                            ' Only the live values are bound, so each record's fields must still
                            ' match its stored row.
                            Registro.AddParámetros(MySqlComando, Registro)
                            MySqlComando.CommandText = Sentencia
                            NumRegistrosAfectados += MySqlComando.ExecuteNonQuery()
                        End If
                    Next
                    MySqlTransacción.Commit()
                    Me.Clear()
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(cLM)
                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(cLM)
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(cHN)

            Return NumRegistrosAfectados
        End Function

#End Region

    End Class
End Namespace
