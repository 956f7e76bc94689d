' Reads and writes rows of the satuni table over MySQL, either one Registro at a time or as a
' Colección list of them. Registro holds the two column values plus a RegistroOriginal snapshot,
' which InicializaRegistro takes after loading and after a successful insert or update.
' GetSentenciaUpdate compares the values against that snapshot, so a record must be loaded or
' initialised before it is updated. Each database method opens its own connection from the global
' connection string and wraps its writes in a transaction. Each one reports progress through
' EstatusChanged: a working message first, an error text just before rethrowing, and MensajeNulo
' after success.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Bases
Imports ZenriTor.JALRINIX.Database.Módulos.Sat
Imports ZenriTor.JALRINIX.Textos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Sat.Unidad

    ''' <summary>
    ''' List of Registro with batch operations; the list itself is the working set, refilled by
    ''' FillRecords and emptied by DeleteRecords once the delete has been committed.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

        ''' <summary>
        ''' Carries a status text to listeners: a working message when an operation starts, an error
        ''' text just before an exception is rethrown, and MensajeNulo on normal completion, so a
        ''' failed call never ends with MensajeNulo.
        ''' </summary>
        Public Delegate Sub EstatusChangedEventHandler(Estatus As String)
        Public Event EstatusChanged As EstatusChangedEventHandler

        ''' <summary>
        ''' Replaces the list contents with the rows matched by Parámetros and returns how many were
        ''' read. The list is cleared before the query, so a failure mid-read leaves it holding only
        ''' the rows added before the error.
        ''' </summary>
        Public Overloads Function FillRecords(Optional Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(MensajeBuscandoRegistros)
            FillRecords = 0
            Clear()

            Dim Sentencia = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)

            Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando = New MySqlCommand(Sentencia, MySqlConexión)
            ' Adds the values carried by Parámetros to the command; the statement text above was
            ' built from the same Parámetros.
            ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)
            Dim MySqlLector As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()

                ' CloseConnection makes the reader's Close in Finally also close the connection,
                ' which Finally disposes too, for when no reader was created.
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                While MySqlLector.Read()
                    ' Each row gets a fresh Registro, and InicializaRegistro snapshots its loaded
                    ' values into RegistroOriginal, which UpdateRecords later needs to detect
                    ' edits.
                    Dim Objeto As New Registro()
                    Objeto.FillRecordFromDataReader(MySqlLector)
                    Objeto.InicializaRegistro()
                    Add(Objeto)
                End While
                ' Count equals the rows read because the list was cleared first; with no matching
                ' rows the result is 0 and the list stays empty.
                FillRecords = Count
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Finally
                If Not MySqlLector Is Nothing Then
                    MySqlLector.Close()
                End If
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(MensajeNulo)
        End Function

        ''' <summary>
        ''' Returns the matching rows as a DataTable whose columns carry the display names Código
        ''' and Nombre from ListaCamposForFindRecord. Unlike FillRecords, it leaves the list
        ''' untouched and builds no Registro objects; with no match the table has no rows.
        ''' </summary>
        Public Overloads Function FillRecordsForFindRecord(Optional Parámetros As Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(MensajeBuscandoRegistros)
            FillRecordsForFindRecord = New DataTable()

            Dim Sentencia = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForFindRecord, Parámetros)

            Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando = New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()

                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                FillRecordsForFindRecord.Load(MySqlLector)
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Finally
                If Not MySqlLector Is Nothing Then
                    MySqlLector.Close()
                End If
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(MensajeNulo)
        End Function

        ''' <summary>
        ''' Writes every edited record in one transaction and returns the summed affected-row count;
        ''' records whose GetSentenciaUpdate gives MensajeNulo are skipped. Example: three records
        ''' where only the second was edited and its statement hits one row return 1. Every record
        ''' needs a RegistroOriginal, as records from FillRecords have. An empty list returns 0
        ''' without opening a connection.
        ''' </summary>
        Public Overloads Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(MensajeActualizandoRegistros)
            UpdateRecords = 0

            Dim Sentencia = MensajeNulo
            If Count > 0 Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing

                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    ' One command is reused for the whole loop: its text and parameters are
                    ' replaced per record, while the connection and transaction stay the same.
                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    For Each Objeto As Registro In Me
                        Sentencia = Objeto.GetSentenciaUpdate()
                        If Not Sentencia = MensajeNulo Then
                            ' Clearing per record stops the previous record's values from
                            ' lingering. The snapshot values go in under names ending in
                            ' NombreSufijoOld and the current values under the plain names, so
                            ' both sets coexist in one command.
                            MySqlComando.Parameters.Clear()
                            Registro.AddParámetros(MySqlComando, Objeto.RegistroOriginal, NombreSufijoOld)
                            Registro.AddParámetros(MySqlComando, Objeto)
                            MySqlComando.CommandText = Sentencia
                            UpdateRecords += MySqlComando.ExecuteNonQuery
                        End If
                    Next
                    MySqlTransacción.Commit()

                    ' Snapshots are refreshed only after Commit, so after a rollback every edit
                    ' stays pending and a retry rebuilds the same statements.
                    For Each objeto As Registro In Me
                        objeto.InicializaRegistro()
                    Next
                Catch ex As MySqlException
                    ' The transaction is still Nothing when Open or BeginTransaction threw, hence
                    ' the check before rolling back.
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                    Throw ex
                Catch ex As Exception
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                    Throw ex
                Finally
                    If Not MySqlComando Is Nothing Then
                        MySqlComando.Dispose()
                    End If
                    If Not MySqlConexión Is Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged(MensajeNulo)
        End Function

        ''' <summary>
        ''' Deletes the row of each record inside one transaction and returns the total affected
        ''' rows. The list is emptied only after Commit, so on failure the rollback leaves both the
        ''' table and the list as they were.
        ''' </summary>
        Public Overloads Function DeleteRecords() As Integer
            RaiseEvent EstatusChanged(MensajeEliminandoRegistros)
            DeleteRecords = 0

            Dim Sentencia = MensajeNulo
            If Count > 0 Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing

                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    For Each Objeto As Registro In Me
                        ' GetSentenciaDelete takes no record argument, so the same text is
                        ' produced on each pass; only the bound current values of Código and
                        ' Nombre change per record.
                        Sentencia = Registro.GetSentenciaDelete()
                        If Not Sentencia = MensajeNulo Then
                            MySqlComando.Parameters.Clear()
                            Registro.AddParámetros(MySqlComando, Objeto)
                            MySqlComando.CommandText = Sentencia
                            DeleteRecords += MySqlComando.ExecuteNonQuery()
                        End If
                    Next
                    MySqlTransacción.Commit()

                    Clear()
                Catch ex As MySqlException
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                    Throw ex
                Catch ex As Exception
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                    Throw ex
                Finally
                    If Not MySqlComando Is Nothing Then
                        MySqlComando.Dispose()
                    End If
                    If Not MySqlConexión Is Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged(MensajeNulo)
        End Function
    End Class

    ''' <summary>
    ''' Holds the table name, the column lists used to build SELECT texts, and the two column values
    ''' that Registro inherits.
    ''' </summary>
    Public Class Estructura

        Public Const TableName As String = "satuni"

        Public Const ListaCampos As String = "suni_cod,suni_nom"
        ''' <summary>
        ''' The aliased lists rename the columns for find-record display (Código, Nombre) and for
        ''' reports (SATUnidad_Código, SATUnidad_Nombre).
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "suni_cod AS Código,suni_nom AS Nombre"
        Public Const ListaCamposForReports As String = "suni_cod AS SATUnidad_Código,suni_nom AS SATUnidad_Nombre"

        ''' <summary>
        ''' The WithAlias lists hold the literal token [Alias] both as column prefix and inside the
        ''' output names; nothing in this file substitutes it.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].suni_cod,[Alias].suni_nom"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].suni_cod AS [Alias]_Código,[Alias].suni_nom AS [Alias]_Nombre"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].suni_cod AS [Alias]_SATUnidad_Código,[Alias].suni_nom AS [Alias]_SATUnidad_Nombre"

        Public Property [Código] As String
        Public Property [Nombre] As String
    End Class

    Public Class Registro
        Inherits Estructura

        Public Delegate Sub EstatusChangedEventHandler(Estatus As String)
        Public Event EstatusChanged As EstatusChangedEventHandler

        ''' <summary>
        ''' Copy of the values as last loaded or written; GetSentenciaUpdate compares against it and
        ''' the update paths bind it as the old-value parameters. It stays Nothing on a new Registro
        ''' until InicializaRegistro runs.
        ''' </summary>
        Public Property RegistroOriginal() As Registro

        ''' <summary>
        ''' Both values start as MensajeNulo, and FillRecordFromDataReader keeps that starting value
        ''' when a column is NULL.
        ''' </summary>
        Public Sub New()
            Código = MensajeNulo
            Nombre = MensajeNulo
        End Sub

        ''' <summary>
        ''' Replaces the caller's variable with a new Registro holding copies of the two values;
        ''' because Destino is ByRef the object passed in is not modified, and the copy's own
        ''' RegistroOriginal is left unset.
        ''' </summary>
        Public Overloads Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Código = Código
                .Nombre = Nombre
            End With
        End Sub

        ''' <summary>
        ''' Clonar overwrites the local with a new object, so the previous snapshot is discarded
        ''' rather than edited, and later changes to Código or Nombre do not reach the new snapshot.
        ''' </summary>
        Public Overloads Sub InicializaRegistro()
            Dim Registro As Registro = RegistroOriginal
            Clonar(Registro)
            RegistroOriginal = Registro
        End Sub

        ''' <summary>
        ''' Describes the two columns of a find-record list, both left-aligned with no format, bound
        ''' to the code and name fields.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
            Return New List(Of Columna) From {
                New Columna() With {.Texto = TextoCódigo, .Campo = NombreCampocódigo, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = MensajeNulo},
                New Columna() With {.Texto = TextoNombre, .Campo = NombreCampoNombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = MensajeNulo}
            }
        End Function

        ''' <summary>
        ''' Adds two named parameters from Objeto with Sufijo appended to each name; the default
        ''' suffix gives the current-value names and NombreSufijoOld gives the old-value names used
        ''' by the update methods.
        ''' </summary>
        Public Overloads Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(VariableCódigo & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(VariableNombre & Sufijo, .Nombre)
            End With
        End Sub

        ''' <summary>
        ''' The ListaCampos parameter shadows the inherited constant of the same name and defaults
        ''' to it; the assembled text and Parámetros go to Funciones.GetSentenciaSelect to produce
        ''' the MySQL form.
        ''' </summary>
        Public Overloads Shared Function GetSentenciaSelect(Optional ListaCampos As String = Estructura.ListaCampos, Optional Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(FromSelect & ListaCampos & From & TableName, Parámetros, ServidoresEnum.MySql, True)
        End Function

        Public Overloads Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord,
                                                                         Optional Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(FromSelect & ListaCamposForFindRecord & From & TableName, Parámetros, ServidoresEnum.MySql, True)
        End Function

        Public Overloads Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(FromSelect & ListaCamposForReports & From & TableName, Parámetros, ServidoresEnum.MySql, True)
        End Function

        Public Overloads Shared Function GetSentenciaInsert() As String
            Return InsertInto() & TableName & InsertValues()
        End Function

        Public Overloads Shared Function GetSentenciaDelete() As String
            Return DeleteFrom() & TableName & DeleteWhere()
        End Function

        ''' <summary>
        ''' Returns MensajeNulo when neither value differs from RegistroOriginal; otherwise it
        ''' builds a SET list of only the changed columns. Example: Código unchanged and Nombre
        ''' edited appends just the Nombre fragment. RegistroOriginal must be set, or the first
        ''' comparison throws.
        ''' </summary>
        Public Overloads Function GetSentenciaUpdate() As String
            GetSentenciaUpdate = MensajeNulo
            If Not Código = RegistroOriginal.Código OrElse
               Not Nombre = RegistroOriginal.Nombre Then

                GetSentenciaUpdate = UpdateSet() & TableName & " SET "
                If Not Código = RegistroOriginal.Código Then GetSentenciaUpdate += UpdateColumnasValores(NombreCampocódigo, VariableCódigo)
                If Not Nombre = RegistroOriginal.Nombre Then GetSentenciaUpdate += UpdateColumnasValores(NombreCampoNombre, VariableNombre)
                ' Drops the last character of the assembled text, the end of the final column
                ' fragment, before UpdateWhere is appended; the outer condition ensures at least
                ' one fragment is present.
                GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)
                GetSentenciaUpdate += UpdateWhere()
            End If
        End Function

        ''' <summary>
        ''' Loads the matching rows into this record and returns how many were read. With several
        ''' rows each overwrites the previous one, so the last row wins; with none, the values and
        ''' snapshot stay as they were.
        ''' </summary>
        Public Overloads Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(MensajeBuscandoRegistro)
            FillRecord = 0

            Dim Sentencia = GetSentenciaSelect(ListaCampos, Parámetros)

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlLectura As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()

                MySqlLectura = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                While MySqlLectura.Read()
                    FillRecordFromDataReader(MySqlLectura)
                    ' Re-snapshotting after each row keeps RegistroOriginal equal to the values
                    ' finally loaded, so an UpdateRecord straight after loading finds no change.
                    InicializaRegistro()
                    FillRecord += 1
                End While
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Finally
                If Not MySqlLectura Is Nothing Then
                    MySqlLectura.Close()
                End If
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(MensajeNulo)
        End Function

        ''' <summary>
        ''' Reads both columns by the names NombreCampocódigo and NombreCampoNombre. A NULL leaves
        ''' the current value in place, which may be the MensajeNulo default or a value from an
        ''' earlier row.
        ''' </summary>
        Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
            With Me
                If Not IsDBNull(DataReader(NombreCampocódigo)) Then .Código = CStr(DataReader(NombreCampocódigo))
                If Not IsDBNull(DataReader(NombreCampoNombre)) Then .Nombre = CStr(DataReader(NombreCampoNombre))
            End With
        End Sub

        ''' <summary>
        ''' Inserts this record's current values in a transaction and returns the affected-row
        ''' count. On success it snapshots the values, so later edits are measured against what was
        ''' inserted; if the insert text is MensajeNulo it rolls back and returns 0.
        ''' </summary>
        Public Overloads Function AddRecord() As Integer
            RaiseEvent EstatusChanged(MensajeAgregandoRegistro)
            AddRecord = 0

            Dim Sentencia As String = MensajeNulo

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()

                ' The command was created with MensajeNulo as its text; the real statement is
                ' built here, after the transaction has begun.
                Sentencia = GetSentenciaInsert()
                If Not Sentencia = MensajeNulo Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me)
                    AddRecord = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySqlException
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Catch ex As Exception
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Finally
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If Not MySqlConexión Is Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged(MensajeNulo)
        End Function

        ''' <summary>
        ''' Writes only the changed columns of this record, binding the old values with the
        ''' NombreSufijoOld suffix beside the new ones. When nothing changed, GetSentenciaUpdate
        ''' gives MensajeNulo, the unused transaction is rolled back and 0 is returned.
        ''' </summary>
        Public Overloads Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(MensajeActualizandoRegistro)
            UpdateRecord = 0

            Dim Sentencia = MensajeNulo

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()

                Sentencia = GetSentenciaUpdate()
                If Not Sentencia = MensajeNulo Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, RegistroOriginal, NombreSufijoOld)
                    AddParámetros(MySqlComando, Me)
                    UpdateRecord = MySqlComando.ExecuteNonQuery
                    MySqlTransacción.Commit()
                    ' The snapshot is refreshed only after Commit, so a failed update keeps the
                    ' edits pending against the old values.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySqlException
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Catch ex As Exception
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                Throw ex
            Finally
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If Not MySqlConexión Is Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged(MensajeNulo)
        End Function

        ''' <summary>
        ''' Deletes using this record's current values as parameters, bound before the connection
        ''' opens. The Registro keeps its values and snapshot after the delete, and the result is
        ''' the affected-row count.
        ''' </summary>
        Public Overloads Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(MensajeEliminandoRegistro)
            DeleteRecord = 0

            Dim Sentencia = GetSentenciaDelete()
            If Not Sentencia = MensajeNulo Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()

                    DeleteRecord = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Catch ex As MySqlException
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                    Throw ex
                Catch ex As Exception
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(ErrorBuscandoRegistros)
                    Throw ex
                Finally
                    If Not MySqlComando Is Nothing Then
                        MySqlComando.Dispose()
                    End If
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Dispose()
                    End If
                    If Not MySqlConexión Is Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged(MensajeNulo)
        End Function
    End Class
End Namespace
