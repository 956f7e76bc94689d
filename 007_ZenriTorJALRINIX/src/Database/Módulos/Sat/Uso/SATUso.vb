' Maps the satuso MySQL table, with columns suso_cod and suso_nom, to objects and runs its select,
' insert, update and delete statements. Estructura holds the column lists and the two values.
' Registro adds one row's SQL text, parameter binding and database calls, and Colección is a list
' of Registro with bulk load, update and delete. Each Registro keeps a snapshot in
' RegistroOriginal, which InicializaRegistro refreshes after every load or successful write, and
' GetSentenciaUpdate compares against it to build an update touching only changed columns. Every
' database method opens its own connection from the global connection string, reports progress
' through EstatusChanged, and on failure rolls back where a transaction exists and rethrows.
Imports System.Windows.Forms
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.FElectronica
Imports MySql.Data.MySqlClient
Namespace Database.Módulos.Sat.Uso
    ''' <summary>
    ''' Column lists for the satuso table in several shapes: plain, aliased to Spanish headers for a
    ''' search grid, and prefixed for reports. The WithAlias variants carry the literal token
    ''' [Alias] in place of a table alias.
    ''' </summary>
    Public Class Estructura
        Public Const TableName As String = "satuso"
        Public Const ListaCampos As String = "suso_cod,suso_nom"
        Public Const ListaCamposForFindRecord As String = "suso_cod AS Código,suso_nom AS Nombre"
        Public Const ListaCamposForReports As String = "suso_cod AS SATUso_Código,suso_nom AS SATUso_Nombre"
        Public Const ListaCamposWithAlias As String = "[Alias].suso_cod,[Alias].suso_nom"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].suso_cod AS [Alias]_Código,[Alias].suso_nom AS [Alias]_Nombre"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].suso_cod AS [Alias]_SATUso_Código,[Alias].suso_nom AS [Alias]_SATUso_Nombre"
        ''' <summary>
        ''' Código acts as the key: the delete and update statements locate rows by suso_cod.
        ''' </summary>
        Public Property Código As String
        Public Property Nombre As String
    End Class
    Public Class Registro
        Inherits Estructura
        ''' <summary>
        ''' Column definitions for a search grid. Their Campo values match the source fields behind
        ''' the Código and Nombre aliases of ListaCamposForFindRecord, and both columns are
        ''' left-aligned with no format.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {
                    New Core.Database.Bases.Columna With {.Texto = "Código", .Campo = "suso_cod", .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
                    New Core.Database.Bases.Columna With {.Texto = "Nombre", .Campo = "suso_nom", .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía}
            }
        End Function
        ''' <summary>
        ''' Starts both values as empty strings, so for a new record the comparisons in
        ''' GetSentenciaUpdate and the bound parameter values never see Nothing.
        ''' </summary>
        Public Sub New()
            Me.Código = Cadena.Vacía
            Me.Nombre = Cadena.Vacía
        End Sub
        ''' <summary>
        ''' Destino is ByRef and is replaced with a new instance, so the copy is independent of Me.
        ''' The caller's variable receives the new object, and no existing object is modified.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Código = Me.Código
                .Nombre = Me.Nombre
            End With
        End Sub
        ''' <summary>
        ''' Takes a snapshot of the current values into RegistroOriginal; passing a property ByRef
        ''' makes VB write the new instance back to it. Call this after loading or saving so that
        ''' GetSentenciaUpdate compares against what the database holds.
        ''' </summary>
        Public Sub InicializaRegistro()
            Me.Clonar(Me.RegistroOriginal)
        End Sub
        Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = Cadena.Vacía)
            With Objeto
                MySqlComando.Parameters.AddWithValue("@cod" & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue("@nom" & Sufijo, .Nombre)
            End With
        End Sub
        ''' <summary>
        ''' Wraps the field list in SELECT … FROM satuso and hands it, together with Parámetros, to
        ''' the core builder for MySQL. The default field list is the same text as
        ''' Estructura.ListaCampos.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(
                                                Optional ListaCampos As String = "suso_cod,suso_nom",
                                                Optional Parámetros As Parámetros = Nothing
                                                ) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
                                            "SELECT " & ListaCampos & " FROM satuso",
                                            Parámetros,
                                            ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql,
                                            True
                                            )
        End Function
        ''' <summary>
        ''' Works like GetSentenciaSelect but defaults to the Código/Nombre aliases, so the result's
        ''' column names line up with GetColumnasForFindRecord.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(
                                                Optional ListaCamposForFindRecord As String = "suso_cod AS Código,suso_nom AS Nombre",
                                                Optional Parámetros As Parámetros = Nothing
                                                ) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
                                            "SELECT " & ListaCamposForFindRecord & " FROM satuso",
                                            Parámetros,
                                            ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql,
                                            True
                                            )
        End Function
        ''' <summary>
        ''' Uses a fixed aliased field list over satuso AS [Alias]; unlike the other selects, it
        ''' takes no field-list argument.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(
                                                Optional Parámetros As Parámetros = Nothing
                                                ) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
                                            "SELECT [Alias].suso_cod AS [Alias]_SATUso_Código,[Alias].suso_nom AS [Alias]_SATUso_Nombre FROM satuso AS [Alias]",
                                            Parámetros,
                                            ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql,
                                            True
                                            )
        End Function
        Public Shared Function GetSentenciaInsert(
                                        ) As String
            Return "INSERT INTO satuso " &
                   "(" &
                   "suso_cod," &
                   "suso_nom" &
                   ")" &
                   " VALUES " &
                   "(" &
                   "@cod," &
                   "@nom" &
                   ")"
        End Function
        Public Shared Function GetSentenciaDelete(
                                        ) As String
            Return "DELETE FROM satuso " &
                   "WHERE " &
                   "suso_cod=@cod"
        End Function
        Public Function GetSentenciaUpdate(
                                        ) As String
            Dim Sentencia As String = Cadena.Vacía
            If Me.Código <> Me.RegistroOriginal.Código OrElse Me.Nombre <> Me.RegistroOriginal.Nombre Then
                Sentencia = "UPDATE satuso SET "
                If Me.Código <> Me.RegistroOriginal.Código Then
                    Sentencia &= "suso_cod=@cod,"
                End If
                If Me.Nombre <> Me.RegistroOriginal.Nombre Then
                    Sentencia &= "suso_nom=@nom,"
                End If
                ' Every SET clause ends in a comma, so dropping the last character removes the
                ' comma after the final column. At least one clause exists, because the outer
                ' condition held.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
                Sentencia &= " WHERE suso_cod=@codori"
            End If
            Return Sentencia
        End Function
        ''' <summary>
        ''' Lee el registro de la tabla satuso y determina si ya existe
        ''' </summary>
        ''' <param name="Parámetros"></param>
        ''' <returns></returns>
        Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
            ' The start message is raised first. On success it is cleared with an empty string; on
            ' failure msgError stays, because the rethrow skips the clearing.
            RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgFillingRecord)
            Dim Registros As Integer = 0
            Dim Sentencia As String = Me.GetSentenciaSelect(ListaCampos:=Estructura.ListaCampos,
                                                                    Parámetros:=Parámetros
                                                                    )
            Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConnection)
            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConnection.Open()
                ' CloseConnection ties the connection to the reader. Closing the reader in Finally
                ' closes the connection, and Finally disposes it for when no reader exists.
                MySqlDataReader = MySqlCommand.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                ' Each row overwrites Me, so when several rows match, Me ends with the last one
                ' read. Registros counts the rows; 0 means nothing matched and the values were
                ' left as they were. Refreshing the snapshot per row keeps a freshly loaded record
                ' from producing an update statement.
                While MySqlDataReader.Read
                    Me.FillRecordFromDataReader(MySqlDataReader)
                    Me.InicializaRegistro()
                    Registros += 1
                End While
            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw MySqlException
            Catch ex As Exception
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
                If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
            End Try
            RaiseEvent EstatusChanged(Cadena.Vacía)
            Return Registros
        End Function
        ''' <summary>
        ''' Copies suso_cod and suso_nom from the reader's current row. A DBNull column leaves the
        ''' existing value untouched, so a null name keeps whatever Nombre held before rather than
        ''' becoming empty.
        ''' </summary>
        Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
            With Me
                If Not IsDBNull(DataReader.Item("suso_cod")) Then
                    .Código = DataReader.Item("suso_cod")
                End If
                If Not IsDBNull(DataReader.Item("suso_nom")) Then
                    .Nombre = DataReader.Item("suso_nom")
                End If
            End With
        End Sub
        ''' <summary>
        ''' Inserts this record inside a transaction and returns the affected row count. After the
        ''' commit the snapshot is refreshed, so a following UpdateRecord compares against the saved
        ''' values. On failure it rolls back, raises msgError and rethrows.
        ''' </summary>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgAddingRecord)
            Dim Registros As Integer = 0
            Dim Sentencia As String = Cadena.Vacía
            Dim MySqlConnection As MySqlConnection = New MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransaction As MySqlTransaction = Nothing
            Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConnection, MySqlTransaction)
            Try
                MySqlConnection.Open()
                MySqlTransaction = MySqlConnection.BeginTransaction
                Sentencia = Me.GetSentenciaInsert()
                If Sentencia <> Cadena.Vacía Then
                    MySqlCommand.CommandText = Sentencia
                    MySqlCommand.Parameters.Clear()
                    ' Clearing first leaves the command holding only this record's two values.
                    AddParámetros(MySqlCommand, Me)
                    Registros = MySqlCommand.ExecuteNonQuery
                    MySqlTransaction.Commit()
                    Me.InicializaRegistro()
                Else
                    MySqlTransaction.Rollback()
                End If
            Catch MySqlException As MySqlException
                If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw MySqlException
            Catch ex As Exception
                If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw ex
            Finally
                If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
                If MySqlTransaction IsNot Nothing Then MySqlTransaction.Dispose()
                If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
            End Try
            RaiseEvent EstatusChanged(Cadena.Vacía)
            Return Registros
        End Function
        ''' <summary>
        ''' Writes only the changed columns, locating the row by the snapshot's code. When nothing
        ''' changed, GetSentenciaUpdate returns an empty string; the transaction is then rolled back
        ''' and 0 is returned with no statement sent.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgUpdatingRecord)
            Dim Registros As Integer = 0
            Dim Sentencia As String = Cadena.Vacía
            Dim MySqlConnection As MySqlConnection = New MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransaction As MySqlTransaction = Nothing
            Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConnection, MySqlTransaction)
            Try
                MySqlConnection.Open()
                MySqlTransaction = MySqlConnection.BeginTransaction
                Sentencia = Me.GetSentenciaUpdate()
                If Sentencia <> Cadena.Vacía Then
                    MySqlCommand.CommandText = Sentencia
                    MySqlCommand.Parameters.Clear()
                    ' The snapshot is bound with the suffix "ori" to supply @codori for the WHERE
                    ' clause, and the current values supply @cod and @nom. Both sets are bound
                    ' whichever SET columns the statement contains.
                    AddParámetros(MySqlCommand, Me.RegistroOriginal, "ori")
                    AddParámetros(MySqlCommand, Me)
                    Registros = MySqlCommand.ExecuteNonQuery
                    MySqlTransaction.Commit()
                    ' The snapshot is refreshed only after the commit, so a failed update leaves
                    ' the old snapshot in place and the same changes are detected again on retry.
                    Me.InicializaRegistro()
                Else
                    MySqlTransaction.Rollback()
                End If
            Catch MySqlException As MySqlException
                If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw MySqlException
            Catch ex As Exception
                If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw ex
            Finally
                If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
                If MySqlTransaction IsNot Nothing Then MySqlTransaction.Dispose()
                If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
            End Try
            RaiseEvent EstatusChanged(Cadena.Vacía)
            Return Registros
        End Function
        ''' <summary>
        ''' Deletes the row whose suso_cod equals the current Código. If Código was edited after
        ''' loading, the edited value, not RegistroOriginal, selects the row. Returns the affected
        ''' count, which is 0 when no row has that code.
        ''' </summary>
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgDeletingRecord)
            Dim Registros As Integer = 0
            Dim Sentencia As String = Me.GetSentenciaDelete()
            If Sentencia <> Cadena.Vacía Then
                Dim MySqlConnection As MySqlConnection = New MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransaction As MySqlTransaction = Nothing
                Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConnection, MySqlTransaction)
                MySqlCommand.Parameters.Clear()
                AddParámetros(MySqlCommand, Me)
                Try
                    MySqlConnection.Open()
                    MySqlTransaction = MySqlConnection.BeginTransaction
                    Registros = MySqlCommand.ExecuteNonQuery
                    MySqlTransaction.Commit()
                Catch MySqlException As MySqlException
                    If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                    Throw MySqlException
                Catch ex As Exception
                    If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                    Throw ex
                Finally
                    If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
                    If MySqlTransaction IsNot Nothing Then MySqlTransaction.Dispose()
                    If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
                End Try
            End If
            RaiseEvent EstatusChanged(Cadena.Vacía)
            Return Registros
        End Function
        ''' <summary>
        ''' Snapshot of the values last loaded or saved. It stays Nothing until InicializaRegistro
        ''' runs, so a new Registro must be initialised before GetSentenciaUpdate or UpdateRecord is
        ''' called.
        ''' </summary>
        Public Property RegistroOriginal As Registro
        ''' <summary>
        ''' Carries the progress message at the start of each database method, msgError on failure,
        ''' and an empty string after success.
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)
    End Class
    ''' <summary>
    ''' List of Registro with bulk operations. Each element keeps its own snapshot, and the list
    ''' raises its own EstatusChanged, separate from the elements' events.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)
        ''' <summary>
        ''' Replaces the list's contents with every row matching Parámetros, each with a fresh
        ''' snapshot, and returns the count. The list is cleared before the query runs, so if
        ''' reading fails midway it keeps the rows added up to that point.
        ''' </summary>
        Public Function FillRecords(
                                    Optional Parámetros As Parámetros = Nothing
                                    ) As Integer
            RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgFillingRecords)
            Dim Registros As Integer = 0
            Me.Clear()
            Dim Sentencia As String = Registro.GetSentenciaSelect(ListaCampos:=Estructura.ListaCampos, Parámetros:=Parámetros)
            Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConnection)
            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConnection.Open()
                MySqlDataReader = MySqlCommand.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                While MySqlDataReader.Read
                    Dim satuso As New Registro
                    satuso.FillRecordFromDataReader(MySqlDataReader)
                    satuso.InicializaRegistro()
                    Me.Add(satuso)
                End While
                Registros = Me.Count
            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw MySqlException
            Catch ex As Exception
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
                If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
            End Try
            RaiseEvent EstatusChanged(Cadena.Vacía)
            Return Registros
        End Function
        ''' <summary>
        ''' Returns the matching rows as a DataTable whose columns are named Código and Nombre, for
        ''' the search grid; the list itself is left unchanged.
        ''' </summary>
        Public Function FillRecordsForFindRecord(
                                                Optional Parámetros As Parámetros = Nothing
                                                ) As DataTable
            RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgFillingRecords)
            Dim Tabla As New DataTable
            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(ListaCamposForFindRecord:=Estructura.ListaCamposForFindRecord, Parámetros:=Parámetros)
            Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConnection)
            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConnection.Open()
                MySqlDataReader = MySqlCommand.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                Tabla.Load(MySqlDataReader)
            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw MySqlException
            Catch ex As Exception
                RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
                If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
            End Try
            RaiseEvent EstatusChanged(Cadena.Vacía)
            Return Tabla
        End Function
        ''' <summary>
        ''' Sends one update for each element with pending changes, all within a single transaction,
        ''' and returns the total number of rows affected. An empty list returns 0 without
        ''' connecting, and elements with no changes are skipped. If any statement fails, everything
        ''' is rolled back and no snapshot is refreshed.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgUpdatingRecords)
            Dim Registros As Integer = 0
            Dim Sentencia As String = Cadena.Vacía
            If Me.Count > 0 Then
                Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransaction As MySqlTransaction = Nothing
                Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConnection.Open()
                    MySqlTransaction = MySqlConnection.BeginTransaction
                    ' One command is reused for every element; its parameters are cleared and its
                    ' text replaced for each record.
                    MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConnection, MySqlTransaction)
                    Dim satuso As Registro
                    For Each satuso In Me
                        Sentencia = satuso.GetSentenciaUpdate
                        If Sentencia <> Cadena.Vacía Then
                            MySqlCommand.Parameters.Clear()
                            Registro.AddParámetros(MySqlCommand, satuso.RegistroOriginal, "ori")
                            Registro.AddParámetros(MySqlCommand, satuso)
                            MySqlCommand.CommandText = Sentencia
                            Registros += MySqlCommand.ExecuteNonQuery
                        End If
                    Next
                    MySqlTransaction.Commit()
                    ' Snapshots are refreshed only after the commit, so after a rollback every
                    ' element's pending changes are still detectable.
                    For Each satuso In Me
                        satuso.InicializaRegistro()
                    Next
                Catch MySqlException As MySqlException
                    If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                    Throw MySqlException
                Catch ex As Exception
                    If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                    Throw ex
                Finally
                    If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
                    If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
                End Try
            End If
            RaiseEvent EstatusChanged(Cadena.Vacía)
            Return Registros
        End Function
        ''' <summary>
        ''' Deletes each element's row by its current Código in one transaction and returns the
        ''' total affected. The list is emptied only after the commit; on failure all deletes are
        ''' rolled back and the list is left intact. An empty list returns 0 without connecting.
        ''' </summary>
        Public Function DeleteRecords() As Integer
            RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgDeletingRecords)
            Dim Registros As Integer = 0
            Dim Sentencia As String = Cadena.Vacía
            If Me.Count > 0 Then
                Dim MySqlConnection As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransaction As MySqlTransaction = Nothing
                Dim MySqlCommand As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConnection.Open()
                    MySqlTransaction = MySqlConnection.BeginTransaction
                    MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConnection, MySqlTransaction)
                    Dim satuso As Registro
                    For Each satuso In Me
                        Sentencia = Registro.GetSentenciaDelete()
                        If Sentencia <> Cadena.Vacía Then
                            MySqlCommand.Parameters.Clear()
                            Registro.AddParámetros(MySqlCommand, satuso)
                            MySqlCommand.CommandText = Sentencia
                            Registros += MySqlCommand.ExecuteNonQuery
                        End If
                    Next
                    MySqlTransaction.Commit()
                    Me.Clear()
                Catch MySqlException As MySqlException
                    If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                    Throw MySqlException
                Catch ex As Exception
                    If MySqlTransaction IsNot Nothing Then MySqlTransaction.Rollback()
                    RaiseEvent EstatusChanged(ZenriTor.Core.My.Resources.SentenciasSQL.msgError)
                    Throw ex
                Finally
                    If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
                    If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
                End Try
            End If
            RaiseEvent EstatusChanged(Cadena.Vacía)
            Return Registros
        End Function
        ''' <summary>
        ''' Raised with the start message, with msgError on failure, or with an empty string after
        ''' success, independently of each element's own event.
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)
    End Class
End Namespace
