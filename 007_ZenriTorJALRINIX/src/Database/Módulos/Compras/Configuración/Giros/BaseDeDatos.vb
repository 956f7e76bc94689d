' Loads, edits and deletes a whole list of Registro rows, opening a new MySQL connection for each
' call. FillRecords builds each Registro from a reader row and snapshots it with
' InicializaRegistro. UpdateRecords later compares every row with that snapshot through
' GetSentenciaUpdate, so rows must come from FillRecords or be snapshotted before an update.
' Writes run inside one transaction per call, so a failure leaves the table as it was.
' EstatusChanged reports a status text at the start of each call and an empty text at its normal
' end; on error it reports EstatusError and the exception is rethrown.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.Estilos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Compras.Configuración.Giros


    ''' <summary>
    ''' A List of Registro, so callers can add, remove or edit rows directly before calling
    ''' UpdateRecords or DeleteRecords.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

        ''' <summary>
        ''' Raised with a status text; an empty string marks the end of a call that finished without
        ''' error.
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)

#Region "Constructores"

        Public Sub New()
        End Sub

#End Region

#Region "Métodos Generales"

        ''' <summary>
        ''' Replaces the list contents with the rows selected by Parámetros and returns how many
        ''' were loaded; for example, 3 matching rows return 3 and leave Count at 3.
        ''' </summary>
        Public Function FillRecords(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(EstatusConectando)
            FillRecords = 0
            ' Cleared first so a repeated call replaces the rows instead of appending; if the
            ' query then fails, the list stays empty.
            Me.Clear()
            Dim StrSQL As String = Registro.GetSentenciaSelect(, Parámetros)
            Dim MySQLConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySQLComando As New MySqlCommand(StrSQL, MySQLConexión)
            Dim MySQLReader As MySqlDataReader = Nothing
            Try
                MySQLConexión.Open()
                ' CloseConnection ties the connection to the reader, so closing the reader in
                ' Finally also closes the connection; Finally disposes it when no reader exists.
                MySQLReader = MySQLComando.ExecuteReader(CommandBehavior.CloseConnection)
                While MySQLReader.Read()
                    Dim Temp As New Registro
                    Temp.FillRecordFromDataReader(MySQLReader)
                    ' Each row gets its own snapshot, so GetSentenciaUpdate sees no change until
                    ' the caller edits that row.
                    Temp.InicializaRegistro()
                    Me.Add(Temp)
                End While
                FillRecords = Me.Count
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(EstatusError)
                ' The error status fires before the rethrow, and the closing empty-status event is
                ' skipped on this path.
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Finally
                If MySQLReader IsNot Nothing Then
                    MySQLReader.Close()
                End If
                If MySQLComando IsNot Nothing Then
                    MySQLComando.Dispose()
                End If
                MySQLConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged("")
            Return FillRecords
        End Function

        ''' <summary>
        ''' Returns the rows as a DataTable whose columns carry the Código and Nombre aliases from
        ''' ListaCamposForFindRecord; the list itself is left untouched.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional Parámetros As Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(EstatusConectando)
            Dim ResultDt As New DataTable
            Dim StrSQL As String = Registro.GetSentenciaSelectForFindRecord(, Parámetros)
            Dim MySQLConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySQLComando As New MySqlCommand(StrSQL, MySQLConexión)
            Dim MySQLReader As MySqlDataReader = Nothing
            Try
                MySQLConexión.Open()
                MySQLReader = MySQLComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Load reads the reader to its end, so the reader is already exhausted when
                ' Finally closes it.
                ResultDt.Load(MySQLReader)
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusError)
                Throw ex
            Finally
                If MySQLReader IsNot Nothing Then
                    MySQLReader.Close()
                End If
                If MySQLComando IsNot Nothing Then
                    MySQLComando.Dispose()
                End If
                MySQLConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged("")
            Return ResultDt
        End Function

        ''' <summary>
        ''' Writes every changed row back in one transaction and returns the total of affected rows;
        ''' an empty list opens no connection and returns 0.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(EstatusActualizando)
            UpdateRecords = 0
            Dim StrSQL As String = ""
            If Me.Count > 0 Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySQLTransaction As MySqlTransaction = Nothing
                Dim MySQLComando As MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySQLTransaction = MySqlConexión.BeginTransaction
                    MySQLComando = New MySqlCommand(StrSQL, MySqlConexión, MySQLTransaction)
                    For Each Registro As Registro In Me
                        StrSQL = Registro.GetSentenciaUpdate
                        ' A row equal to its snapshot produces an empty statement and is skipped,
                        ' so unchanged rows add 0 to the total.
                        If StrSQL <> "" Then
                            MySQLComando.Parameters.Clear()
                            ' Snapshot values are bound with the SufijoParámetroOriginal suffix
                            ' and current values without it, so one statement can refer to both
                            ' the stored and the edited values, including an edited Código.
                            Registro.AddParámetros(MySQLComando, Registro.RegistroOriginal, SufijoParámetroOriginal)
                            Registro.AddParámetros(MySQLComando, Registro)
                            MySQLComando.CommandText = StrSQL
                            UpdateRecords += MySQLComando.ExecuteNonQuery()
                        End If
                    Next
                    ' Snapshots are refreshed only after the commit; on failure they keep the old
                    ' values, so a retry sends the same changes again.
                    MySQLTransaction.Commit()
                    For Each Registro As Registro In Me
                        Registro.InicializaRegistro()
                    Next
                Catch ex As MySqlException
                    If MySQLTransaction IsNot Nothing Then
                        ' Rollback undoes the rows already updated in this call, so the table
                        ' never keeps part of a batch.
                        MySQLTransaction.Rollback()
                    End If
                    RaiseEvent EstatusChanged(EstatusError)
                    Throw ex
                Catch ex As Exception
                    If MySQLTransaction IsNot Nothing Then
                        MySQLTransaction.Rollback()
                    End If
                    RaiseEvent EstatusChanged(EstatusError)
                    Throw ex
                Finally
                    If MySQLComando IsNot Nothing Then
                        MySQLComando.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged("")
            Return UpdateRecords
        End Function

        ''' <summary>
        ''' Deletes every row of the list in one transaction, binding each row's current values, and
        ''' returns the total affected count; an empty list does nothing and returns 0.
        ''' </summary>
        Public Function DeleteRecords() As Integer
            RaiseEvent EstatusChanged(EstatusBorrando)
            DeleteRecords = 0
            Dim StrSQL As String = ""
            If Me.Count > 0 Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySQLTransaction As MySqlTransaction = Nothing
                Dim MySQLComando As MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySQLTransaction = MySqlConexión.BeginTransaction
                    MySQLComando = New MySqlCommand(StrSQL, MySqlConexión, MySQLTransaction)
                    For Each Registro As Registro In Me
                        StrSQL = Registro.GetSentenciaDelete
                        If StrSQL <> "" Then
                            MySQLComando.Parameters.Clear()
                            Registro.AddParámetros(MySQLComando, Registro)
                            MySQLComando.CommandText = StrSQL
                            DeleteRecords += MySQLComando.ExecuteNonQuery()
                        End If
                    Next
                    MySQLTransaction.Commit()
                    ' The list is emptied only after the commit; if any delete fails, everything
                    ' is rolled back and the list keeps all its rows.
                    Me.Clear()
                Catch ex As MySqlException
                    If MySQLTransaction IsNot Nothing Then
                        MySQLTransaction.Rollback()
                    End If
                    RaiseEvent EstatusChanged(EstatusError)
                    Throw ex
                Catch ex As Exception
                    If MySQLTransaction IsNot Nothing Then
                        MySQLTransaction.Rollback()
                    End If
                    RaiseEvent EstatusChanged(EstatusError)
                    Throw ex
                Finally
                    If MySQLComando IsNot Nothing Then
                        MySQLComando.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged("")
            Return DeleteRecords
        End Function

#End Region

    End Class


End Namespace
