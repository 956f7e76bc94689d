' Reads and writes rows of the satadu table, with one Registro per row and Colección holding a
' list of them for bulk work. Database work opens a new MySqlConnection from the global connection
' string per call and disposes it before returning. Writes run in a transaction that is rolled
' back when an exception follows BeginTransaction, and the exception is then rethrown. A Registro
' keeps a snapshot of itself in RegistroOriginal, which InicializaRegistro refreshes after loads
' and successful saves. GetSentenciaUpdate compares the live fields with that snapshot to update
' only changed columns. Each fill, save or delete raises EstatusChanged with a start label, then
' ConError on failure or Vacío on success.
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Sat.Aduana

    ''' <summary>
    ''' Holds loaded records in memory: FillRecords replaces the contents, UpdateRecords saves only
    ''' edited entries, and DeleteRecords removes every entry from the table and then from the list.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

        ''' <summary>
        ''' Raised with a status label when an operation starts, with Etiquetas.ConError just before
        ''' an exception is rethrown, and with Etiquetas.Vacío after success; on failure Vacío is
        ''' not raised, so ConError stays the last status.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Returns the number of rows read, which equals Count afterwards. The list is emptied
        ''' before the query runs, so after a failure it holds nothing, or only the rows added
        ''' before the error.
        ''' </summary>
        Public Overloads Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Dim Registros As Integer = 0

            RaiseEvent EstatusChanged(Etiquetas.LeyendoDatos)

            Clear()

            ' Parámetros passes straight through to the shared select builder; with Nothing the
            ' builder receives no parameters.
            Dim Sentencia As String = Registro.GetSentenciaSelect(Etiquetas.ListaCampos, Parámetros)
            ' A fresh connection per call means no connection is shared between calls or with the
            ' other methods here.
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)

            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()

                ' CommandBehavior.CloseConnection closes the connection when the reader closes. The
                ' Finally block also disposes the connection, for when no reader was created.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlDataReader.Read
                    Dim Objeto As New Registro()

                    Objeto.FillRecordFromDataReader(MySqlDataReader)
                    ' The snapshot is taken right after loading, so GetSentenciaUpdate sees no
                    ' difference until the caller edits the record.
                    Objeto.InicializaRegistro()

                    Add(Objeto)
                Loop

                ' Reached only when every row was read; on an exception the method leaves through
                ' the rethrow instead.
                Registros = Count

            Catch MySqlExcepcion As MySqlException
                ' The status goes to ConError before rethrowing, so listeners see the failure even
                ' though the caller receives the exception.
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw MySqlExcepcion
            Catch Excepcion As Exception
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw Excepcion
            Finally
                ' Runs on success and failure alike; the reader is still Nothing when Open or
                ' ExecuteReader threw.
                If MySqlDataReader IsNot Nothing Then
                    MySqlDataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            ' Reached only on success, resetting the status to Vacío.
            RaiseEvent EstatusChanged(Etiquetas.Vacío)

            Return Registros
        End Function

        ''' <summary>
        ''' Returns the rows as a DataTable whose columns come from the field list given to the
        ''' select builder; the collection itself is neither cleared nor filled.
        ''' </summary>
        Public Overloads Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(Etiquetas.LeyendoDatos)

            Dim DataTable As New DataTable()

            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Etiquetas.ListaCamposForFindRecord, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)

            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()

                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Load consumes the whole reader; closing it in Finally then also closes the
                ' connection.
                DataTable.Load(MySqlDataReader)

            Catch MySqlExcepcion As MySqlException
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw MySqlExcepcion
            Catch Excepcion As Exception
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw Excepcion
            Finally
                If MySqlDataReader IsNot Nothing Then
                    MySqlDataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(Etiquetas.Vacío)

            Return DataTable
        End Function

        ''' <summary>
        ''' Saves every edited record in one transaction and returns the total of affected rows.
        ''' With an empty list no connection is opened and 0 is returned, though Guardando and Vacío
        ''' are still raised.
        ''' </summary>
        Public Overloads Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(Etiquetas.Guardando)

            Dim Registros As Integer = 0

            Dim Sentencia As String
            Sentencia = Etiquetas.Vacío
            If Count > 0 Then
                Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction()

                    ' One command is bound to the transaction and reused; its text and parameters
                    ' are replaced for each record.
                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    Dim Objeto As Registro

                    For Each Objeto In Me
                        ' An empty statement means the record matches its snapshot, so it is
                        ' skipped without touching the database.
                        Sentencia = Objeto.GetSentenciaUpdate()
                        If Sentencia <> Etiquetas.Vacío Then
                            MySqlComando.Parameters.Clear()
                            ' Clearing first keeps the previous record's parameters out of this
                            ' command. Snapshot values go under names ending in
                            ' EliminaInicializador and current values under plain names, so one
                            ' statement can refer to both the stored and the edited values.
                            Registro.AddParámetros(MySqlComando, Objeto.RegistroOriginal, Etiquetas.EliminaInicializador)
                            Registro.AddParámetros(MySqlComando, Objeto)
                            MySqlComando.CommandText = Sentencia
                            ' Affected rows are summed per statement; for example, three edited
                            ' records that each match one row give 3.
                            Registros += MySqlComando.ExecuteNonQuery()
                        End If
                    Next Objeto

                    ' Commit comes only after all updates succeed; one failure rolls back every
                    ' record in the batch.
                    MySqlTransacción.Commit()

                    ' Snapshots are refreshed only after commit, so after a rollback each record
                    ' still differs from its snapshot and a later call sends the same changes
                    ' again.
                    For Each Objeto In Me
                        Objeto.InicializaRegistro()
                    Next Objeto

                Catch MySqlExcepcion As MySqlException
                    ' The transaction is Nothing when Open or BeginTransaction threw, and then
                    ' there is nothing to roll back.
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Etiquetas.ConError)
                    Throw MySqlExcepcion
                Catch Excepcion As Exception
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Etiquetas.ConError)
                    Throw Excepcion
                Finally
                    If MySqlComando IsNot Nothing Then
                        MySqlComando.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If

            RaiseEvent EstatusChanged(Etiquetas.Vacío)

            Return Registros
        End Function

        ''' <summary>
        ''' Deletes every record in the list in one transaction, then empties the list and returns
        ''' the affected rows; an empty list returns 0 without opening a connection.
        ''' </summary>
        Public Overloads Function DeleteRecords() As Integer
            RaiseEvent EstatusChanged(Etiquetas.Borrando)

            Dim Registros As Integer = 0

            Dim Sentencia As String
            Sentencia = Etiquetas.Vacío
            If Count > 0 Then
                Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction()

                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    Dim Objeto As Registro

                    For Each Objeto In Me
                        ' The delete statement is the same for every record; only the bound values
                        ' differ.
                        Sentencia = Registro.GetSentenciaDelete()
                        If Sentencia <> Etiquetas.Vacío Then
                            MySqlComando.Parameters.Clear()
                            ' Binds the record's current values with no suffix, not its snapshot,
                            ' so unsaved edits change the values sent with the delete.
                            Registro.AddParámetros(MySqlComando, Objeto)
                            MySqlComando.CommandText = Sentencia
                            Registros += MySqlComando.ExecuteNonQuery()
                        End If
                    Next Objeto

                    MySqlTransacción.Commit()

                    ' The list is cleared only after commit; after a rollback it keeps all
                    ' records.
                    Clear()

                Catch MySqlExcepcion As MySqlException
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Etiquetas.ConError)
                    Throw MySqlExcepcion
                Catch Excepcion As Exception
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Etiquetas.ConError)
                    Throw Excepcion
                Finally
                    If MySqlComando IsNot Nothing Then
                        MySqlComando.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If

            RaiseEvent EstatusChanged(Etiquetas.Vacío)

            Return Registros
        End Function

    End Class

    ''' <summary>
    ''' Holds the table name, the field lists used to query it and the two values a record carries.
    ''' </summary>
    Public Class Estructura

        Public Const TableName As String = "satadu"

        ''' <summary>
        ''' ListaCampos and its variants name the same two columns for different consumers:
        ''' ForFindRecord aliases them for a search grid, and ForReports gives them prefixed names
        ''' for report fields.
        ''' </summary>
        Public Const ListaCampos As String = "sadu_cod,sadu_nom"
        Public Const ListaCamposForFindRecord As String = "sadu_cod AS Código,sadu_nom AS Nombre"
        Public Const ListaCamposForReports As String = "sadu_cod AS SATAduana_Código,sadu_nom AS SATAduana_Nombre"

        ''' <summary>
        ''' The WithAlias lists carry the token [Alias] where a table alias and a column-name prefix
        ''' go, so the text needs [Alias] replaced before it forms a query.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].sadu_cod,[Alias].sadu_nom"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].sadu_cod AS [Alias]_Código,[Alias].sadu_nom AS [Alias]_Nombre"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].sadu_cod AS [Alias]_SATAduana_Código,[Alias].sadu_nom AS [Alias]_SATAduana_Nombre"

        Private pCódigo As String
        Private pNombre As String

        Public Property Código() As String
            Set(value As String)
                pCódigo = value
            End Set
            Get
                Return pCódigo
            End Get
        End Property

        Public Property Nombre() As String
            Set(value As String)
                pNombre = value
            End Set
            Get
                Return pNombre
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Adds a snapshot of its own values and the database operations for a single row. The snapshot
    ''' is Nothing after New and is set by InicializaRegistro, which FillRecord, AddRecord,
    ''' UpdateRecord and Colección call after they succeed.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

        ''' <summary>
        ''' Separate from Colección's event of the same name; records created inside
        ''' Colección.FillRecords get no handler for it there.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Copy of the values as last read or saved; GetSentenciaUpdate compares against it, and
        ''' the update methods bind it as the old values.
        ''' </summary>
        Private pRegistroOriginal As Registro

        Public Property RegistroOriginal() As Registro
            Set(value As Registro)
                pRegistroOriginal = value
            End Set
            Get
                Return pRegistroOriginal
            End Get
        End Property

        ''' <summary>
        ''' Both fields start as Etiquetas.Vacío rather than Nothing, but RegistroOriginal stays
        ''' Nothing, so GetSentenciaUpdate needs a snapshot to exist before it is called.
        ''' </summary>
        Public Sub New()
            Código = Etiquetas.Vacío
            Nombre = Etiquetas.Vacío
        End Sub

        ''' <summary>
        ''' Destino is ByRef and is replaced by a new Registro, not modified, so any other reference
        ''' to the previous object keeps its old values. The copy's own RegistroOriginal stays
        ''' Nothing.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro

            With Destino
                .Código = Código
                .Nombre = Nombre
            End With
        End Sub

        Public Sub InicializaRegistro()
            ' Passing the field ByRef makes pRegistroOriginal point at a fresh copy of the current
            ' values.
            Clonar(pRegistroOriginal)
        End Sub

        ''' <summary>
        ''' Describes the two search-grid columns, both left-aligned with no format and mapped to
        ''' their fields through Columnas.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {
                New Core.Database.Bases.Columna With {
                    .Texto = Etiquetas.Código,
                    .Campo = Columnas.satadu_cod,
                    .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda,
                    .Formato = Etiquetas.Vacío},
                New Core.Database.Bases.Columna With {
                    .Texto = Etiquetas.Nombre,
                    .Campo = Columnas.satadu_nom,
                    .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda,
                    .Formato = Etiquetas.Vacío}
            }
        End Function

        ''' <summary>
        ''' Each parameter is named PrefijoParámetro, then the column name, then Sufijo. The suffix
        ''' lets one command hold two sets of the same fields, for example the snapshot under
        ''' suffixed names and the current values under plain ones.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(Etiquetas.PrefijoParámetro & Columnas.satadu_cod & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(Etiquetas.PrefijoParámetro & Columnas.satadu_nom & Sufijo, .Nombre)
            End With
        End Sub

        ''' <summary>
        ''' Wraps the field list between SentSql.Inicio and SentSql.Fin and lets the shared builder
        ''' apply Parámetros for the MySQL dialect.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SentSql.Inicio & ListaCampos & SentSql.Fin, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SentSql.Inicio & ListaCamposForFindRecord & SentSql.Fin, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Unlike the other two selects, this one uses the prebuilt SentSql.Select_satadu instead
        ''' of a field list.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SentSql.Select_satadu, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaInsert() As String
            Return SentSql.Insert_satadu
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return SentSql.Delete_satadu
        End Function

        ''' <summary>
        ''' Returns an empty string when neither field differs from the snapshot, and callers use
        ''' that to skip the record. Otherwise the base statement gets one fragment per changed
        ''' field, loses its last character, and takes the condition. If only Nombre changed, the
        ''' result is Update_satadu plus Update_satadu_Campo_2 without its final character, plus
        ''' Update_satadu_Condición.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim Sentencia As String

            Sentencia = Etiquetas.Vacío

            ' Needs pRegistroOriginal to be set. VB string comparison treats Nothing and an empty
            ' string as equal, so switching between them does not count as a change.
            If Código <> pRegistroOriginal.Código OrElse Nombre <> pRegistroOriginal.Nombre Then
                Sentencia = SentSql.Update_satadu

                If Código <> pRegistroOriginal.Código Then
                    Sentencia = Sentencia & SentSql.Update_satadu_Campo_1
                End If
                If Nombre <> pRegistroOriginal.Nombre Then
                    Sentencia = Sentencia & SentSql.Update_satadu_Campo_2
                End If

                ' Drops exactly one character from the end, taken from whichever field fragment
                ' was appended last, before the condition is added.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
                Sentencia = Sentencia & SentSql.Update_satadu_Condición
            End If

            Return Sentencia
        End Function

        ''' <summary>
        ''' Loads into this record and returns the number of rows read. Each row overwrites the
        ''' fields and retakes the snapshot, so with several matching rows the last one wins while
        ''' the return value counts them all. With no rows the record keeps its current values and 0
        ''' is returned.
        ''' </summary>
        Public Overloads Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Dim Registros As Integer = 0

            RaiseEvent EstatusChanged(Etiquetas.LeyendoDatos)

            Dim Sentencia As String = GetSentenciaSelect(Etiquetas.ListaCampos, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)

            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()

                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlDataReader.Read
                    FillRecordFromDataReader(MySqlDataReader)
                    InicializaRegistro()

                    Registros = Registros + 1
                Loop

            Catch MySqlExcepcion As MySqlException
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw MySqlExcepcion
            Catch Excepcion As Exception
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw Excepcion
            Finally
                If MySqlDataReader IsNot Nothing Then
                    MySqlDataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(Etiquetas.Vacío)

            Return Registros
        End Function

        ''' <summary>
        ''' A NULL column leaves its field unchanged rather than clearing it, so the field keeps
        ''' what it held before, such as Vacío from New or a value from an earlier row.
        ''' </summary>
        Public Overloads Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            If Not IsDBNull(DataReader.Item(Columnas.satadu_cod)) Then
                Código = CType(DataReader.Item(Columnas.satadu_cod), String)
            End If
            If Not IsDBNull(DataReader.Item(Columnas.satadu_nom)) Then
                Nombre = CType(DataReader.Item(Columnas.satadu_nom), String)
            End If
        End Sub

        ''' <summary>
        ''' Inserts the current values in a transaction and returns the affected rows, retaking the
        ''' snapshot after commit so the record no longer shows as changed.
        ''' </summary>
        Public Function AddRecord() As Integer
            Dim Registros As Integer = 0

            RaiseEvent EstatusChanged(Etiquetas.Agregando)

            Dim Sentencia As String
            Sentencia = Etiquetas.Vacío
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction()

                ' When the insert statement is empty, the open transaction is rolled back and 0 is
                ' returned without writing.
                Sentencia = GetSentenciaInsert()
                If Sentencia <> Etiquetas.Vacío Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me)
                    Registros = MySqlComando.ExecuteNonQuery()

                    MySqlTransacción.Commit()

                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If

            Catch MySqlExcepcion As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw MySqlExcepcion
            Catch Excepcion As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw Excepcion
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(Etiquetas.Vacío)

            Return Registros
        End Function

        ''' <summary>
        ''' Saves only the changed fields. When nothing changed, the empty transaction is rolled
        ''' back and 0 is returned, with the snapshot left as it was.
        ''' </summary>
        Public Shadows Function UpdateRecord() As Integer
            Dim Registros As Integer = 0

            RaiseEvent EstatusChanged(Etiquetas.Guardando)

            Dim Sentencia As String
            Sentencia = Etiquetas.Vacío
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction()

                Sentencia = GetSentenciaUpdate()
                If Sentencia <> Etiquetas.Vacío Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' Old values go under suffixed names and new values under plain names, the
                    ' same binding Colección.UpdateRecords uses.
                    AddParámetros(MySqlComando, RegistroOriginal, Etiquetas.EliminaInicializador)
                    AddParámetros(MySqlComando, Me)
                    Registros = MySqlComando.ExecuteNonQuery()

                    MySqlTransacción.Commit()

                    ' After commit the snapshot becomes the saved values; on failure the snapshot
                    ' is kept, so the same changes stay pending.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If

            Catch MySqlExcepcion As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw MySqlExcepcion
            Catch Excepcion As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(Etiquetas.ConError)
                Throw Excepcion
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(Etiquetas.Vacío)

            Return Registros
        End Function

        ''' <summary>
        ''' Deletes using the current field values and returns the affected rows. Neither the fields
        ''' nor the snapshot are reset, so the object still holds the deleted row's values
        ''' afterwards.
        ''' </summary>
        Public Function DeleteRecord() As Integer
            Dim Registros As Integer = 0

            RaiseEvent EstatusChanged(Etiquetas.Borrando)

            Dim Sentencia As String = GetSentenciaDelete()
            If Sentencia <> Etiquetas.Vacío Then
                Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction()

                    Registros = MySqlComando.ExecuteNonQuery()

                    MySqlTransacción.Commit()

                Catch MySqlExcepcion As MySqlException
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Etiquetas.ConError)
                    Throw MySqlExcepcion
                Catch Excepcion As Exception
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(Etiquetas.ConError)
                    Throw Excepcion
                Finally
                    If MySqlComando IsNot Nothing Then
                        MySqlComando.Dispose()
                    End If
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If

            RaiseEvent EstatusChanged(Etiquetas.Vacío)

            Return Registros
        End Function

    End Class

End Namespace
