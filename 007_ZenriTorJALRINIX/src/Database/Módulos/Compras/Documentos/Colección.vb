' Loads document rows from MySQL, either into this list as Registro objects or into a DataTable
' for a lookup. Each load reports progress through EstatusChanged: Cargando first, then
' Aviso_Error or Aviso_Listo. Both methods ask Registro for the SELECT text and open a new
' connection from the global connection string. They read with CommandBehavior.CloseConnection, so
' closing the reader also closes the connection. FillRecords can also load each document's lines
' after all headers are read. Errors raise the error status and are rethrown, so the ready status
' is raised only on success.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Database

Namespace Database.Módulos.Compras.Documentos
    Public Class Colección
        Inherits System.Collections.Generic.List(Of Registro)
        ''' <summary>
        ''' Raised with a resource message: Cargando at the start of each load, Aviso_Error just
        ''' before an exception is rethrown, and Aviso_Listo after a successful load.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)
        Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing, Optional ByVal FillRenglones As Boolean = False) As Integer
            RaiseEvent EstatusChanged(My.Resources.Cargando)
            FillRecords = 0
            ' Cleared before querying, so a reused collection never mixes old and new results, and
            ' a failed load keeps only the rows added before the error.
            Me.Clear()
            Dim Sentencia As String = Registro.GetSentenciaSelect(My.Resources.comdoc, Parámetros)
            ' Each call opens its own connection, and the Finally block disposes it even when the
            ' query fails.
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Each row becomes a new Registro, which is filled from the reader and initialised
                ' before it is added.
                Do While DataReader.Read
                    Dim Registro As New Registro
                    Registro.FillRecordFromDataReader(DataReader)
                    Registro.InicializaRegistro()
                    Me.Add(Registro)
                Loop
                ' Runs only after every header is read, while the outer reader is still open; that
                ' reader is closed in Finally.
                If FillRenglones = True Then
                    Dim Registro As Registro
                    For Each Registro In Me
                        Dim Renglones As Renglones.Colección = Registro.Renglones
                        Dim ParámetrosRenglones As New ZenriTor.Core.Database.Parámetros
                        ' The Where text places the document's branch code, type code, folio and
                        ' supplier code between resource fragments, so each document runs its own
                        ' lines query.
                        ParámetrosRenglones.Where = My.Resources.Asterisk & Registro.Sucursal.Código & My.Resources.numbersigncom & Registro.Tipo.Código & My.Resources.ProjectComma & Registro.Folio & My.Resources.RenglonesProveedor & Registro.Proveedor.Código & My.Resources.ProjectClosePar
                        ParámetrosRenglones.OrderBy = My.Resources.RenglonesOrderBy
                        Renglones.FillRecords(ParámetrosRenglones)
                    Next
                End If
                ' Returned only when no exception occurs; otherwise the exception propagates and
                ' no count comes back.
                FillRecords = Me.Count
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(My.Resources.Aviso_Error)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.Aviso_Error)
                Throw ex
            Finally
                ' DataReader stays Nothing if Open or ExecuteReader failed, hence the check before
                ' closing it.
                If Not DataReader Is Nothing Then
                    DataReader.Close()
                End If
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If
                MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Aviso_Listo)
        End Function
        ''' <summary>
        ''' Returns the rows in a DataTable instead of adding Registro objects, so this list is left
        ''' unchanged; DataTable.Load takes both columns and rows from the reader.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As System.Data.DataTable
            RaiseEvent EstatusChanged(My.Resources.Cargando)
            FillRecordsForFindRecord = New System.Data.DataTable
            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(My.Resources.comdocFindRecord, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                FillRecordsForFindRecord.Load(DataReader)
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(My.Resources.Aviso_Error)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.Aviso_Error)
                Throw ex
            Finally
                If Not DataReader Is Nothing Then
                    DataReader.Close()
                End If
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If
                MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Aviso_Listo)
        End Function
    End Class
End Namespace
