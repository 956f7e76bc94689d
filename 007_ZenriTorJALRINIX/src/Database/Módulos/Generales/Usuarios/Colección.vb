' Loads genusu rows, filtered by the optional Parámetros, either as a list of Registro objects or
' as a DataTable for record lookup. FillRecords builds each element through Registro's reader
' mapping and then takes its snapshot. FillRecordsForFindRecord selects the find-record column
' list and passes the reader straight to DataTable.Load. Both methods raise EstatusChanged at the
' start, before rethrowing an error, and with Listo on success.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Generales.Usuarios
Public Class Colección
    Inherits List(Of Registro)

    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Clears the list first and returns the number of rows added, which is zero when nothing
    ''' matches.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(LlenandoRegistros)

        Dim Resultado As Integer = 0

        Me.Clear()

        Dim MySqlSentencia As String = Registro.GetSentenciaSelect(ListaCampos, Parámetros)

        Dim MySqlConexión As MySqlConnection = New MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySqlCommand = New MySqlCommand(MySqlSentencia, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()

            ' CloseConnection makes closing the reader in Finally also close the connection.
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Do While DataReader.Read
                Dim Registro As Registro = New Registro()
                Registro.FillRecordFromDataReader(DataReader)
                ' The snapshot is taken right after filling, so later edits to this element can be
                ' told apart from the loaded values.
                Registro.InicializaRegistro()
                Me.Add(Registro)
            Loop

            Resultado = Me.Count
        Catch ex_MySql As MySqlClient.MySqlException
            RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
            Throw ex_MySql
        Catch ex As Exception
            RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then
                DataReader.Close()
            End If
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If MySqlConexión IsNot Nothing Then
                MySqlConexión.Dispose()
            End If
        End Try

        RaiseEvent EstatusChanged(Listo)

        Return Resultado
    End Function

    ''' <summary>
    ''' Returns a new DataTable even when no rows match, so callers get an empty table rather than
    ''' Nothing; on error the exception propagates instead.
    ''' </summary>
    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable
        RaiseEvent EstatusChanged(LlenandoRegistros)

        Dim Resultado As New DataTable

        Dim MySqlSentencia As String = Registro.GetSentenciaSelectForFindRecord(ListaCamposForFindRecordWithAlias, Parámetros)

        Dim MySqlConexión As MySqlConnection = New MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySqlCommand = New MySqlCommand(MySqlSentencia, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()

            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            ' Load reads the reader to its end and builds the table's columns from the reader's
            ' column names.
            Resultado.Load(DataReader)
        Catch ex_MySql As MySqlClient.MySqlException
            RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
            Throw ex_MySql
        Catch ex As Exception
            RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then
                DataReader.Close()
            End If
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If MySqlConexión IsNot Nothing Then
                MySqlConexión.Dispose()
            End If
        End Try

        RaiseEvent EstatusChanged(Listo)

        Return Resultado
    End Function

End Class
End Namespace
