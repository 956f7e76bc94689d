' Keeps a list of kit lines that are loaded and saved as one set. FillRecords replaces the list
' contents with one snapshotted record per row. FillRecordsForFindRecord returns the lookup view
' as a DataTable instead. UpdateRecords rewrites all lines of an article by deleting them and
' inserting the list in one transaction. Each method opens its own connection and reports progress
' through EstatusChanged.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database

Namespace Database.Módulos.Inventarios.Kits
    Public Class Colección
        Inherits List(Of ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro)
        Public Event EstatusChanged(ByVal Estatus As String)

        Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(Constantes.EstadoCargando)
            Dim Registros As Integer = 0

            ' The list is cleared before the query, so after a failure it holds only the rows read
            ' before the error.
            Me.Clear()
            Dim MySqlSentenciaSQL As String = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro.GetSentenciaSelect(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.KeyFields, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(MySqlSentenciaSQL, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                While MySqlLector.Read()
                    Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro
                    Registro.FillRecordFromDataReader(MySqlLector)
                    ' Each record gets its own snapshot, so it can later be updated on its own
                    ' through UpdateRecord.
                    Registro.InicializaRegistro()
                    Me.Add(Registro)
                End While
                ' The count equals the rows read, because the list was emptied first.
                Registros = Me.Count
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Finally
                If Not IsNothing(MySqlLector) Then MySqlLector.Close()
                If Not IsNothing(MySqlComando) Then MySqlComando.Dispose()
                If Not IsNothing(MySqlConexión) Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Constantes.Nada)
            Return Registros
        End Function

        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(Constantes.EstadoCargando)
            Dim DataTable As New DataTable
            Dim MySqlSentenciaSQL As String = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro.GetSentenciaSelectForFindRecord(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.KeyFieldsForFindRecord, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(MySqlSentenciaSQL, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' DataTable.Load consumes the whole reader; the column names come from the aliases
                ' in the lookup field list.
                DataTable.Load(MySqlLector)
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Finally
                If Not IsNothing(MySqlLector) Then MySqlLector.Close()
                If Not IsNothing(MySqlComando) Then MySqlComando.Dispose()
                If Not IsNothing(MySqlConexión) Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Constantes.Nada)
            Return DataTable
        End Function

        ''' <summary>
        ''' Replaces the stored lines of Artículo with this list. The delete binds only the article
        ''' parameter, while each insert binds the record's own Artículo, not the argument. Only
        ''' inserted rows are counted, so an empty list deletes every line of the article and
        ''' returns zero.
        ''' </summary>
        Public Function UpdateRecords(ByVal Artículo As String) As Integer
            RaiseEvent EstatusChanged(Constantes.EstadoActualizando)
            Dim Registros As Integer = 0

            Dim MySqlSentenciaSQL As String = Constantes.Nada
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                ' The command is created after BeginTransaction, so the delete and every insert
                ' below run inside the transaction.
                MySqlComando = New MySqlCommand(MySqlSentenciaSQL, MySqlConexión, MySqlTransacción)

                MySqlSentenciaSQL = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro.GetSentenciaDelete()
                MySqlComando.Parameters.Clear()
                MySqlComando.Parameters.AddWithValue(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ParámetroArtículo, Artículo)
                MySqlComando.CommandText = MySqlSentenciaSQL
                MySqlComando.ExecuteNonQuery()

                For Each Registro As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro In Me
                    MySqlSentenciaSQL = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro.GetSentenciaInsert()
                    MySqlComando.Parameters.Clear()
                    ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro.AddParámetros(MySqlComando, Registro)
                    MySqlComando.CommandText = MySqlSentenciaSQL
                    Registros += MySqlComando.ExecuteNonQuery()
                Next
                ' Snapshots are refreshed only after the commit; a rollback leaves each record's
                ' RegistroOriginal as it was.
                MySqlTransacción.Commit()
                For Each Registro As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro In Me
                    Registro.InicializaRegistro()
                Next

            Catch ex As MySqlException
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Catch ex As Exception
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Finally
                If Not IsNothing(MySqlComando) Then MySqlComando.Dispose()
                If Not IsNothing(MySqlConexión) Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(Constantes.Nada)
            Return Registros
        End Function
    End Class
End Namespace
