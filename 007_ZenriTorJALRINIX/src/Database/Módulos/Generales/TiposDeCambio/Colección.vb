' Loads every gentc row that matches the optional Parámetros filter into this list of Registro
' objects, and writes edited rows back in one transaction. Each loaded Registro takes a snapshot
' of its values through InicializaRegistro. UpdateRecords compares each element with that snapshot
' to build its UPDATE, so FillRecords must run before UpdateRecords. EstatusChanged reports
' progress: a start status, an error status before any exception is rethrown, and Listo on
' success.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Generales.TiposDeCambio
Public Class Colección
    Inherits List(Of Registro)

    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Returns the number of rows loaded, taken from the list count after the read loop, and zero
    ''' when the query matches nothing.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(LlenandoRegistros)

        Dim Resultado As Integer = 0

        ' Clearing first makes the list reflect only this query; if reading fails partway, the
        ' list keeps the rows added before the failure.
        Me.Clear()

        Dim MySqlSentencia As String = Registro.GetSentenciaSelect(ListaCampos, Parámetros)

        Dim MySqlConexión As MySqlConnection = New MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySqlCommand = New MySqlCommand(MySqlSentencia, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()

            ' CloseConnection ties the connection to the reader, so closing the reader in Finally
            ' also closes the connection.
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Do While DataReader.Read
                Dim Registro As Registro = New Registro()
                Registro.FillRecordFromDataReader(DataReader)
                ' The snapshot must be taken after the fields are filled, otherwise
                ' GetSentenciaUpdate would treat every loaded value as changed.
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
    ''' Returns the total affected-row count over all changed elements; an empty list opens no
    ''' connection and returns 0.
    ''' </summary>
    Public Function UpdateRecords() As Integer
        RaiseEvent EstatusChanged(ActualizandoRegistros)

        Dim Resultado As Integer = 0

        Dim MySqlSentencia As String = Listo

        If Me.Count > 0 Then
            Dim MySqlConexión As MySqlConnection = New MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing

            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                ' One command is reused for every element and bound to the single transaction, so
                ' all updates commit or roll back together.
                MySqlComando = New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)

                For Each Elemento As Registro In Me
                    MySqlSentencia = Elemento.GetSentenciaUpdate()
                    ' Only statements that differ from Listo are executed; GetSentenciaUpdate
                    ' returns an empty string for an element whose values match its snapshot.
                    If MySqlSentencia <> Listo Then
                        ' Parameters left from the previous element must be removed before this
                        ' element's original and current values are added.
                        MySqlComando.Parameters.Clear()
                        Registro.AddParámetros(MySqlComando, Elemento.RegistroOriginal, ParámetrosOriginales)
                        Registro.AddParámetros(MySqlComando, Elemento)
                        MySqlComando.CommandText = MySqlSentencia
                        Resultado += MySqlComando.ExecuteNonQuery()
                    End If
                Next

                MySqlTransacción.Commit()

                ' Snapshots are refreshed only after a successful commit; on rollback they keep
                ' the pre-edit values, so a retry rebuilds the same statements.
                For Each Elemento As Registro In Me
                    Elemento.InicializaRegistro()
                Next
            Catch ex_MySql As MySqlClient.MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
                Throw ex_MySql
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
        End If

        RaiseEvent EstatusChanged(Listo)

        Return Resultado
    End Function

End Class
End Namespace
