' Loads rows of the giro table into a list of Registro objects and saves the changed ones back.
' FillRecords clears the list, builds one Registro per row read and snapshots each one with
' InicializaRegistro. UpdateRecords later compares every record against that snapshot, sends only
' the changed ones in one transaction and snapshots again after the commit.
' FillRecordsForFindRecord only builds a DataTable for lookups and leaves the list alone. Each
' method raises EstatusChanged with a working state at the start, Conectado before rethrowing an
' error, and "" when it finishes normally.
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Ventas.Configuración.Giros
    Public Class Colección
        Inherits List(Of Registro)
        ''' <summary>
        ''' Raised only by the collection itself, with the same sequence in every method: a working
        ''' state, then "" on success or Conectado on failure. Events of the contained Registro
        ''' objects are not forwarded here.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Replaces the list contents with the rows matched by Parámetros and returns how many were
        ''' loaded. A Nothing Parámetros is passed unchanged to GetSentenciaSelect. If reading fails
        ''' partway, the list keeps the records added before the exception.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(EstadoActual.Buscando)

            Dim Filas As Integer = 0

            ' Clearing first keeps repeated calls from adding to earlier results.
            Me.Clear()

            Dim Sentencia As String = Registro.GetSentenciaSelect(ListaCampos:=Estructura.ListaCampos, Parámetros:=Parámetros)

            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection closes the connection together with the reader, and the Finally
                ' block still disposes both objects.
                MySqlReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlReader.Read
                    Dim Objeto As New Registro
                    Objeto.FillRecordFromDataReader(MySqlReader)
                    ' The snapshot makes a freshly loaded record count as unchanged. For example,
                    ' a record loaded with Nombre "X" produces no update statement until Nombre is
                    ' edited.
                    Objeto.InicializaRegistro()
                    Me.Add(Objeto)
                Loop
                ' Because the list was cleared at the start, Count equals the number of rows read.
                Filas = Me.Count
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(EstadoActual.Conectado)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstadoActual.Conectado)
                Throw ex
            Finally
                If MySqlReader IsNot Nothing Then MySqlReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            ' This is reached only when nothing was thrown.
            RaiseEvent EstatusChanged("")

            Return Filas
        End Function

        ''' <summary>
        ''' Returns the matched rows as a DataTable. The aliases in ListaCamposForFindRecord make
        ''' its columns Código and Nombre.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(EstadoActual.Buscando)

            Dim Tabla As New DataTable

            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(ListaCamposForFindRecord:=Estructura.ListaCamposForFindRecord, Parámetros:=Parámetros)

            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Tabla.Load(MySqlReader)
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(EstadoActual.Conectado)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstadoActual.Conectado)
                Throw ex
            Finally
                If MySqlReader IsNot Nothing Then MySqlReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged("")

            Return Tabla
        End Function

        ''' <summary>
        ''' Writes every changed record in a single transaction and returns the total rows affected.
        ''' An empty list opens no connection and returns 0, although the status events are still
        ''' raised. A failure on any record rolls back all of them and skips the re-snapshot, so the
        ''' edits stay pending.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(EstadoActual.Modificando)

            Dim Filas As Integer = 0

            Dim Sentencia As String = ""

            If Me.Count > 0 Then

                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    ' The command is created once with empty text and reused for each record; its
                    ' text and parameters are replaced on every pass.
                    MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                    For Each Objeto As Registro In Me
                        Sentencia = Objeto.GetSentenciaUpdate
                        ' An unchanged record yields "" and is skipped, so it adds nothing to
                        ' Filas. For example, with three records of which one is edited and
                        ' matches one row, the method returns 1.
                        If Sentencia <> "" Then
                            ' Clearing removes the previous record's parameters before the same
                            ' names are added again.
                            MySqlComando.Parameters.Clear()
                            ' The original values go in under names ending in Sufijo_Original and
                            ' the current values under the bare names, so the statement can refer
                            ' to both.
                            Registro.AddParámetros(MySqlComando, Objeto.RegistroOriginal, EstructuraGlobal.Sufijo_Original)
                            Registro.AddParámetros(MySqlComando, Objeto)
                            MySqlComando.CommandText = Sentencia
                            Filas += MySqlComando.ExecuteNonQuery
                        End If
                    Next
                    ' The commit comes first so that the snapshots only ever reflect saved data.
                    MySqlTransacción.Commit()
                    For Each Objeto As Registro In Me
                        Objeto.InicializaRegistro()
                    Next
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(EstadoActual.Conectado)
                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(EstadoActual.Conectado)
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If
            RaiseEvent EstatusChanged("")

            Return Filas
        End Function

    End Class
End Namespace
