' Holds a list of Registro rows and moves them between the list and the MySQL table in batches.
' FillRecords replaces the list contents with the rows a query returns and snapshots each one,
' which is what lets UpdateRecords later send only changed columns, keyed by the snapshot values.
' UpdateRecords and DeleteRecords run every statement in a single transaction, so one failure
' rolls back the whole batch. Only after a commit do they refresh the snapshots or empty the list.
' Each method opens its own connection from the global connection string and raises EstatusChanged
' at the start, on error and on normal completion.
Imports System.Data.Common
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Inventarios.ListaDeMárgenes
Public Class Colección
    Inherits List(Of Registro)

    ''' <summary>
    ''' Carries a status text for the caller: a start message, the read-error message before any
    ''' exception is rethrown, and Vacía once a method finishes normally.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)
    Sub New()

    End Sub
#Region "Métodos Generados"
    ''' <summary>
    ''' Returns the number of rows loaded, which equals Count after the loop; with no matching rows
    ''' the list stays empty and 0 is returned.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.CargandoLista)
        Dim RegistrosAfectados As Integer = 0
        Dim MySqlSentencia As String = ""
        ' Clearing first means a failure part way through leaves only the rows read before it, not
        ' rows from an earlier load.
        Me.Clear()
        MySqlSentencia = Registro.GetSentenciaSelect(, Parámetros)
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión)
        Dim MySqlDataReader As MySqlDataReader = Nothing
        Try
            MySqlConexión.Open()
            MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MySqlDataReader.Read
                Dim Registro As New Registro
                Registro.FillRecordFromDataReader(MySqlDataReader)
                ' The snapshot is taken right after loading, so until the record is edited
                ' GetSentenciaUpdate sees no change and UpdateRecords skips it.
                Registro.InicializaRegistro()
                Me.Add(Registro)
            Loop
            RegistrosAfectados = Me.Count
        Catch MySqlEx As MySqlException
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw MySqlEx
        Catch Ex As Exception
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw Ex
        Finally
            If MySqlDataReader IsNot Nothing Then
                MySqlDataReader.Close()
            End If
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            ' Disposed unconditionally because it is created before the Try; this also covers an
            ' Open that failed.
            MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.Vacía)
        Return RegistrosAfectados
    End Function

    ''' <summary>
    ''' Loads the aliased find-record query straight into a DataTable for display; the list itself
    ''' is neither cleared nor filled.
    ''' </summary>
    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.CargandoLista)
        Dim Tabla As New DataTable
        Dim MySqlSentencia As String = ""
        MySqlSentencia = Registro.GetSentenciaSelectForFindRecord(, Parámetros)
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión)
        Dim MySqlDataReader As MySqlDataReader = Nothing
        Try
            MySqlConexión.Open()
            MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            Tabla.Load(MySqlDataReader)
        Catch MySqlEx As MySqlException
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw MySqlEx
        Catch Ex As Exception
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw Ex
        Finally
            If MySqlDataReader IsNot Nothing Then
                MySqlDataReader.Close()
            End If
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.Vacía)
        Return Tabla
    End Function

    ''' <summary>
    ''' Every record needs RegistroOriginal set, since GetSentenciaUpdate compares against it.
    ''' Returns the summed affected rows. For example, take three records: one unchanged (no
    ''' statement), one updated (1), and one whose UPDATE matched nothing so it is inserted (0 + 1).
    ''' The result is 2. An empty list does no database work and returns 0.
    ''' </summary>
    Public Function UpdateRecords() As Integer
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ActualizandoListaEnBase)
        Dim RegistrosAfectados As Integer = 0
        Dim MySqlSentencia As String = ""
        If Me.Count > 0 Then
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                ' One command, bound to the transaction, is reused for every record; its text and
                ' parameters are replaced per record.
                MySqlComando = New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
                For Each Registro As Registro In Me
                    MySqlSentencia = Registro.GetSentenciaUpdate()
                    If MySqlSentencia <> "" Then
                        Dim AfectadosRegistro As Integer = 0
                        ' Cleared each time because the next record adds the same parameter names
                        ' again.
                        MySqlComando.Parameters.Clear()
                        ' The original values, under the WHERE suffix, locate the stored row. The
                        ' current values, without a suffix, feed the SET list and are reused by
                        ' the INSERT below.
                        Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, NombreSufijoParámetroWhere)
                        Registro.AddParámetros(MySqlComando, Registro)
                        MySqlComando.CommandText = MySqlSentencia
                        AfectadosRegistro = MySqlComando.ExecuteNonQuery
                        RegistrosAfectados = RegistrosAfectados + AfectadosRegistro
                        If AfectadosRegistro = 0 Then
                            'Si no afectó campos insertamos el registro
                            MySqlSentencia = Registro.GetSentenciaInsert()
                            MySqlComando.CommandText = MySqlSentencia
                            RegistrosAfectados = RegistrosAfectados + MySqlComando.ExecuteNonQuery
                        End If
                    End If
                Next
                MySqlTransacción.Commit()
                ' Snapshots are refreshed only after the commit. If any statement fails and the
                ' batch rolls back, every record keeps its old snapshot and a retry sends the same
                ' changes again.
                For Each Registro As Registro In Me
                    Registro.InicializaRegistro()
                Next
            Catch MySqlEx As MySqlException
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
                Throw MySqlEx
            Catch Ex As Exception
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
                Throw Ex
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
        End If
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.Vacía)
        Return RegistrosAfectados
    End Function

    ''' <summary>
    ''' Deletes each record by its current values in one transaction and returns the total rows
    ''' removed. The list is emptied only after the commit, so on failure it still holds every
    ''' record.
    ''' </summary>
    Public Function DeleteRecords() As Integer
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.BorrandoRegistrosDeBase)
        Dim RegistrosAfectados As Integer = 0
        Dim MySqlSentencia As String = ""
        If Me.Count > 0 Then
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                MySqlComando = New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
                For Each Registro As Registro In Me
                    MySqlSentencia = Registro.GetSentenciaDelete
                    If MySqlSentencia <> "" Then
                        MySqlComando.Parameters.Clear()
                        Registro.AddParámetros(MySqlComando, Registro)
                        MySqlComando.CommandText = MySqlSentencia
                        RegistrosAfectados = RegistrosAfectados + MySqlComando.ExecuteNonQuery
                    End If
                Next
                MySqlTransacción.Commit()
                Me.Clear()
            Catch MySqlEx As MySqlException
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
                Throw MySqlEx
            Catch Ex As Exception
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
                Throw Ex
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
        End If
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.Vacía)
        Return RegistrosAfectados
    End Function
#End Region
End Class
End Namespace
