' Maps the satmetpag table to objects over MySQL. Estructura holds the two string columns and the
' SQL column lists, Registro is one row with its own select, insert, update and delete, and
' Colección is a List of Registro that loads and saves rows in bulk. Each loaded row is copied
' into a Registro, and InicializaRegistro then keeps a separate clone in RegistroOriginal; updates
' compare current values against that clone. Every database method opens its own connection from
' the global connection string and reports progress through EstatusChanged: the operation name
' first, FillError before rethrowing a failure, and an empty string on success.
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Bases
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Sat.MétodoDePago
    ''' <summary>
    ''' Column storage for one satmetpag row plus the SQL column lists; Registro inherits it to add
    ''' the data-access methods.
    ''' </summary>
    Public Class Estructura

#Region "Propiedades"
        Inherits Object

        ' Sentencia para hacer un SELECT a la tabla

        Public Const TableName As String = "satmetpag"
        ''' <summary>
        ''' Raw column names in table order, used by FillRecords and FillRecord for the plain
        ''' SELECT.
        ''' </summary>
        Public Const ListaCampos As String = "smpa_cod,smpa_nom"
        ''' <summary>
        ''' Same columns aliased to display headings, used by FillRecordsForFindRecord, so the
        ''' DataTable it returns has columns named Código and Nombre.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "smpa_cod AS Código,smpa_nom AS Nombre"
        ''' <summary>
        ''' Prefixed aliases keep these columns distinguishable when a report query joins several
        ''' tables.
        ''' </summary>
        Public Const ListaCamposForReports As String = "smpa_cod AS SATMétodoDePago_Código,smpa_nom AS SATMétodoDePago_Nombre"


        ' Sentencia para hacer un SELECT a la tabla usando alias

        Public Const ListaCamposWithAlias As String = "[Alias].smpa_cod,[Alias].smpa_nom"
        ''' <summary>
        ''' [Alias] is a literal token to be replaced with a real table alias before the SQL runs;
        ''' none of the methods here use these aliased lists.
        ''' </summary>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].smpa_cod AS [Alias]_Código,[Alias].smpa_nom AS [Alias]_Nombre"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].smpa_cod AS [Alias]_SATMétodoDePago_Código,[Alias].smpa_nom AS [Alias]_SATMétodoDePago_Nombre"

        Private mCódigo As String
        Private mNombre As String
#End Region

#Region "Interface"

        Public Property Código As String
            Get
                Return mCódigo
            End Get
            Set(value As String)
                mCódigo = value
            End Set
        End Property

        Public Property Nombre As String
            Get
                Return mNombre
            End Get
            Set(value As String)
                mNombre = value
            End Set
        End Property


#End Region

    End Class

    ''' <summary>
    ''' In-memory set of Registro rows that can be loaded from, updated in and deleted from the
    ''' table as one batch.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

#Region "Propiedades"

#End Region

#Region "Interface"
        Public Sub New()

        End Sub

#End Region

#Region "Métodos de acceso a datos"

        ''' <summary>
        ''' Raised with the operation name at the start, FillError on failure, and an empty string
        ''' once the operation has finished successfully.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#Region "Métodos"

        ''' <summary>
        ''' Replaces the list contents with every row matching Parámetros and returns how many rows
        ''' were loaded.
        ''' </summary>
        Public Function FillRecords(Optional Parámetros As Parámetros = Nothing) As Integer

            Dim iRegistros As Integer = 0

            RaiseEvent EstatusChanged(DatabaseStatusEnum.Fill)
            ' Clearing first means the result holds only the rows from this query, and a failed
            ' query leaves the list empty rather than holding stale rows.
            Clear()

            Dim cSentencia As String = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)
            Dim oConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim oComando As New MySqlCommand(cSentencia, oConexión)
            ' Binds the values that go with the filters GetSentenciaSelect built from the same
            ' Parámetros.
            ZenriTor.Core.Database.Funciones.AgregarValores(oComando, Parámetros)
            Dim oDataReader As MySqlDataReader = Nothing
            Dim oRegistro As Registro

            Try
                oConexión.Open()
                ' CloseConnection ties the connection's lifetime to the reader, so closing the
                ' reader in Finally also closes the connection.
                oDataReader = oComando.ExecuteReader(CommandBehavior.CloseConnection)

                Do While oDataReader.Read

                    oRegistro = New Registro
                    oRegistro.FillRecordFromDataReader(oDataReader)

                    ' Snapshots the freshly read values, so GetSentenciaUpdate reports no changes
                    ' until a property is edited.
                    oRegistro.InicializaRegistro()

                    Add(oRegistro)

                Loop
                ' Count equals the rows read, because the list was cleared before the loop.
                iRegistros = Count

            Catch oExcepción As MySqlException
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Catch oExcepción As Exception
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Finally
                ' Runs on success and on failure; the reader is closed before the connection is
                ' disposed.
                If oDataReader IsNot Nothing Then
                    oDataReader.Close()
                End If
                If oComando IsNot Nothing Then
                    oComando.Dispose()
                End If
                If oConexión IsNot Nothing Then oConexión.Dispose()

            End Try

            ' Reached only when no exception was thrown, which clears the status shown by
            ' listeners.
            RaiseEvent EstatusChanged("")

            Return iRegistros

        End Function

        ''' <summary>
        ''' Returns the matching rows as a DataTable with the find-record headings, for a lookup
        ''' grid; the list itself is left unchanged.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional Parámetros As Parámetros = Nothing) As DataTable

            Dim oDataTable As DataTable

            RaiseEvent EstatusChanged(DatabaseStatusEnum.Fill)
            oDataTable = New DataTable

            Dim cSentencia As String = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForFindRecord, Parámetros)
            Dim oConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim oComando As New MySqlCommand(cSentencia, oConexión)
            Dim oDataReader As MySqlDataReader = Nothing

            Try
                oConexión.Open()
                oDataReader = oComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Load reads the reader to the end and creates one column per aliased field.
                oDataTable.Load(oDataReader)

            Catch oExcepción As MySqlException
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Catch oExcepción As Exception
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Finally
                If oDataReader IsNot Nothing Then
                    oDataReader.Close()
                End If
                If oComando IsNot Nothing Then
                    oComando.Dispose()
                End If
                If oConexión IsNot Nothing Then oConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged("")

            Return oDataTable

        End Function

        ''' <summary>
        ''' Writes every edited record in one transaction and returns the total of affected rows;
        ''' unchanged records are skipped, and an empty list returns 0 without opening a connection.
        ''' </summary>
        Public Function UpdateRecords() As Integer

            Dim iRegistros As Integer = 0

            RaiseEvent EstatusChanged(DatabaseStatusEnum.Update)

            Dim cSentencia As String = ""

            If Count > 0 Then

                Dim oConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim oTransacción As MySqlTransaction = Nothing
                Dim oComando As MySqlCommand = Nothing

                Try

                    oConexión.Open()
                    oTransacción = oConexión.BeginTransaction
                    ' One command is reused for every record; its text and parameters are replaced
                    ' on each pass of the loop.
                    oComando = New MySqlCommand(cSentencia, oConexión, oTransacción)

                    For Each oRegistro As Registro In Me
                        cSentencia = oRegistro.GetSentenciaUpdate
                        ' An empty statement means the record matches its snapshot, so nothing is
                        ' sent for it.
                        If cSentencia <> "" Then
                            oComando.Parameters.Clear()
                            ' The original values get the Actualmente suffix so the WHERE clause
                            ' can locate the row by what was loaded, while the unsuffixed
                            ' parameters carry the new values. For example, a Código change from A
                            ' to B binds A under the suffixed name and B under the plain name.
                            Registro.AddParámetros(oComando, oRegistro.RegistroOriginal, DatabaseStatusEnum.Actualmente)
                            Registro.AddParámetros(oComando, oRegistro)
                            oComando.CommandText = cSentencia
                            iRegistros += oComando.ExecuteNonQuery
                        End If
                    Next

                    ' A single commit covers all records; if any statement fails, the Catch rolls
                    ' back the records already written as well.
                    oTransacción.Commit()

                    ' Snapshots are refreshed only after the commit succeeds, so after a rollback
                    ' the edited records still compare as changed and can be saved again.
                    For Each oRegistro As Registro In Me
                        oRegistro.InicializaRegistro()
                    Next

                Catch oExcepción As MySqlException
                    ' Guards the case where Open or BeginTransaction failed before a transaction
                    ' existed.
                    If oTransacción IsNot Nothing Then
                        oTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                    Throw oExcepción
                Catch oExcepción As Exception
                    If oTransacción IsNot Nothing Then
                        oTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                    Throw oExcepción
                Finally
                    If oComando IsNot Nothing Then
                        oComando.Dispose()
                    End If
                    If oConexión IsNot Nothing Then
                        oConexión.Dispose()
                    End If
                End Try

            End If

            RaiseEvent EstatusChanged("")

            Return iRegistros

        End Function

        ''' <summary>
        ''' Deletes every record in the list in one transaction, returns the affected-row total, and
        ''' empties the list only if the commit succeeds.
        ''' </summary>
        Public Function DeleteRecords() As Integer

            Dim iRegistros As Integer = 0

            RaiseEvent EstatusChanged(DatabaseStatusEnum.Delete)

            Dim cSentencia As String = ""

            If Count > 0 Then

                Dim oConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim oTransacción As MySqlTransaction = Nothing
                Dim oComando As MySqlCommand = Nothing

                Try

                    oConexión.Open()
                    oTransacción = oConexión.BeginTransaction
                    oComando = New MySqlCommand(cSentencia, oConexión, oTransacción)

                    For Each oRegistro As Registro In Me
                        ' The delete statement is the same for every record; only the bound values
                        ' change from one pass to the next.
                        cSentencia = Registro.GetSentenciaDelete()
                        If cSentencia <> "" Then
                            oComando.Parameters.Clear()
                            ' Binds the current property values without a suffix, so each row is
                            ' matched on what the record holds now, not on its RegistroOriginal
                            ' snapshot.
                            Registro.AddParámetros(oComando, oRegistro)
                            oComando.CommandText = cSentencia
                            iRegistros += oComando.ExecuteNonQuery
                        End If
                    Next

                    oTransacción.Commit()
                    ' Clear follows Commit, so on failure the list still holds every record and
                    ' the call can be repeated.
                    Clear()

                Catch oExcepción As MySqlException
                    If oTransacción IsNot Nothing Then
                        oTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                    Throw oExcepción
                Catch oExcepción As Exception
                    If oTransacción IsNot Nothing Then
                        oTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                    Throw oExcepción
                Finally
                    If oComando IsNot Nothing Then
                        oComando.Dispose()
                    End If
                    If oConexión IsNot Nothing Then
                        oConexión.Dispose()
                    End If
                End Try

            End If

            RaiseEvent EstatusChanged("")

            Return iRegistros

        End Function

#End Region

#End Region

    End Class

    ''' <summary>
    ''' One satmetpag row with change tracking: RegistroOriginal holds the values last loaded or
    ''' saved, and the write methods compare against it.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

#Region "Propiedades"

#End Region

#Region "Interface"

        ''' <summary>
        ''' Starts both fields as empty strings rather than Nothing, so comparisons and parameter
        ''' values always have a string; RegistroOriginal stays Nothing until InicializaRegistro
        ''' runs.
        ''' </summary>
        Public Sub New()

            Código = ""
            Nombre = ""

        End Sub

        ''' <summary>
        ''' Destino is ByRef because the method replaces the caller's reference with a brand-new
        ''' Registro rather than filling an existing one.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)

            ' A new object keeps the snapshot independent, so later edits to this record never
            ' change the copy; the copy's own RegistroOriginal is left Nothing.
            Destino = New Registro

            With Destino
                .Código = Me.Código
                .Nombre = Me.Nombre
            End With

        End Sub

        ''' <summary>
        ''' Passing the RegistroOriginal property ByRef works because VB writes the new reference
        ''' back through the property setter after the call. This must run before GetSentenciaUpdate
        ''' or UpdateRecord, which read RegistroOriginal.
        ''' </summary>
        Public Sub InicializaRegistro()

            Clonar(RegistroOriginal)

        End Sub
#End Region

#Region "Métodos de acceso a datos"
        Public Event EstatusChanged(ByVal Estatus As String)
        ''' <summary>
        ''' Builds the column layout for the find-record grid; the headings match the aliases in
        ''' ListaCamposForFindRecord.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)

            Return New List(Of Columna) From {
                New Columna With {.Texto = "Código", .Campo = Text.Estructura.Código, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                New Columna With {.Texto = "Nombre", .Campo = Text.Estructura.Nombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""}
            }

        End Function

        ''' <summary>
        ''' Adds one parameter per column, named by the MySqlParameters names plus Sufijo. The
        ''' default empty Sufijo gives the plain names, and a different suffix lets a second set of
        ''' values share the same command.
        ''' </summary>
        Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")

            With Objeto
                MySqlComando.Parameters.AddWithValue(MySqlParameters.Código & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(MySqlParameters.Nombre & Sufijo, .Nombre)
            End With

        End Sub

#Region "Métodos"

        ' Sentencia para hacer un SELECT a la tabla
        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = Estructura.ListaCampos,
                                             Optional Parámetros As Parámetros = Nothing) As String

            ' The SELECT head is assembled here, and the core builder adds whatever Parámetros
            ' contributes.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
                 Text.Estructura.Select & ListaCampos & Text.Estructura.From, Parámetros)

        End Function

        ' Sentencia para hacer un SELECT a la tabla para encontrar un registro
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord,
                                                               Optional Parámetros As Parámetros = Nothing) As String

            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
                 Text.Estructura.Select & ListaCamposForFindRecord & Text.Estructura.From, Parámetros)

        End Function

        Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String

            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
            Text.Estructura.Select & Estructura.ListaCamposForReports & Text.Estructura.From, Parámetros)

        End Function

        ' Sentencia para hacer un INSERT a la tabla
        Public Shared Function GetSentenciaInsert() As String

            Return Text.Estructura.Insert

        End Function

        ' Sentencia para hacer un DELETE a la tabla
        Public Shared Function GetSentenciaDelete() As String

            Return Text.Estructura.Delete

        End Function

        ' Sentencia para hacer un UPDATE a la tabla
        Public Function GetSentenciaUpdate() As String

            Dim cSentencia As String = ""

            ' A field counts as changed when its string differs from the snapshot; if neither
            ' field differs, the empty string is returned and callers skip the write.
            If Código <> RegistroOriginal.Código OrElse
                Nombre <> RegistroOriginal.Nombre Then

                cSentencia = Text.Estructura.Update

                ' Only changed fields are added to the SET list, so unchanged columns are not
                ' rewritten.
                If Código <> RegistroOriginal.Código Then
                    cSentencia &= Text.Estructura.UpdateCódigo
                End If
                If Nombre <> RegistroOriginal.Nombre Then
                    cSentencia &= Text.Estructura.UpdateNombre
                End If

                ' Removes the final character left by the last appended fragment, so each Update
                ' fragment must end with exactly one trailing separator character. With only
                ' Nombre changed, the result is Update, then UpdateNombre minus its last
                ' character, then UpdateWhere.
                cSentencia = cSentencia.Substring(0, cSentencia.Length() - 1)

                cSentencia &= Text.Estructura.UpdateWhere

            End If

            Return cSentencia

        End Function

        ''' <summary>
        ''' Snapshot of the last loaded or saved values; GetSentenciaUpdate reads it and
        ''' AddParámetros binds it with the Actualmente suffix.
        ''' </summary>
        Private mRegistroOriginal As Registro
        Public Property RegistroOriginal As Registro
            Get
                Return mRegistroOriginal
            End Get
            Set(value As Registro)
                mRegistroOriginal = value
            End Set
        End Property

        ''' <summary>
        ''' Loads this instance from the rows matching Parámetros and returns the number of rows
        ''' read.
        ''' </summary>
        Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer

            Dim iRegistros As Integer = 0

            RaiseEvent EstatusChanged(DatabaseStatusEnum.Fill)

            Dim cSentencia As String = GetSentenciaSelect(Estructura.ListaCampos, Parámetros)
            Dim oConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim oComando As New MySqlCommand(cSentencia, oConexión)
            Dim oDataReader As MySqlDataReader = Nothing

            Try
                oConexión.Open()
                oDataReader = oComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Each row overwrites the fields and the snapshot, so with several matches the
                ' last row wins while the count includes them all; with no match, the fields and
                ' snapshot are left as they were and 0 is returned.
                Do While oDataReader.Read

                    FillRecordFromDataReader(oDataReader)

                    InicializaRegistro()

                    iRegistros += 1

                Loop

            Catch oExcepción As MySqlException
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Catch oExcepción As Exception
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Finally
                If oDataReader IsNot Nothing Then
                    oDataReader.Close()
                End If
                If oComando IsNot Nothing Then
                    oComando.Dispose()
                End If
                If oConexión IsNot Nothing Then oConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged("")

            Return iRegistros

        End Function

        ''' <summary>
        ''' Copies the columns by name from the reader's current row into the properties.
        ''' </summary>
        Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)

            ' A NULL column leaves the existing value in place, which is the constructor's empty
            ' string on a fresh record.
            If Not IsDBNull(DataReader(Text.Estructura.Código)) Then
                Código = DataReader(Text.Estructura.Código)
            End If
            If Not IsDBNull(DataReader(Text.Estructura.Nombre)) Then
                Nombre = DataReader(Text.Estructura.Nombre)
            End If

        End Sub

        ''' <summary>
        ''' Inserts this record's current values and returns the affected-row count.
        ''' </summary>
        Public Function AddRecord() As Integer

            Dim iRegistros As Integer = 0

            RaiseEvent EstatusChanged(DatabaseStatusEnum.Add)

            Dim cSentencia As String = ""
            Dim oConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim oTransacción As MySqlTransaction = Nothing
            Dim oComando As New MySqlCommand(cSentencia, oConexión, oTransacción)

            Try

                oConexión.Open()
                oTransacción = oConexión.BeginTransaction

                cSentencia = GetSentenciaInsert()
                If cSentencia <> "" Then
                    oComando.CommandText = cSentencia
                    oComando.Parameters.Clear()
                    AddParámetros(oComando, Me)
                    iRegistros = oComando.ExecuteNonQuery
                    oTransacción.Commit()
                    ' Snapshotting after the commit makes the inserted values the baseline for the
                    ' next UpdateRecord.
                    InicializaRegistro()
                Else
                    ' An empty insert statement leaves nothing to write, so the open transaction
                    ' is discarded and 0 is returned.
                    oTransacción.Rollback()
                End If

            Catch oExcepción As MySqlException
                If oTransacción IsNot Nothing Then
                    oTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Catch oExcepción As Exception
                If oTransacción IsNot Nothing Then
                    oTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Finally
                If oComando IsNot Nothing Then
                    oComando.Dispose()
                End If
                ' Unlike the Colección methods, the transaction is disposed here as well as the
                ' command and connection.
                If oTransacción IsNot Nothing Then
                    oTransacción.Dispose()
                End If
                If oConexión IsNot Nothing Then
                    oConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged("")

            Return iRegistros

        End Function

        ''' <summary>
        ''' Writes only the changed fields of this record and returns the affected-row count; a
        ''' record with no changes returns 0 after a rollback.
        ''' </summary>
        Public Function UpdateRecord() As Integer

            Dim iRegistros As Integer = 0

            RaiseEvent EstatusChanged(DatabaseStatusEnum.Update)

            Dim cSentencia As String = ""
            Dim oConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim oTransacción As MySqlTransaction = Nothing
            Dim oComando As New MySqlCommand(cSentencia, oConexión, oTransacción)

            Try

                oConexión.Open()
                oTransacción = oConexión.BeginTransaction

                cSentencia = GetSentenciaUpdate()
                If cSentencia <> "" Then
                    oComando.CommandText = cSentencia
                    oComando.Parameters.Clear()
                    ' The original values, bound with the suffix, identify the row even when
                    ' Código itself is being changed; the plain parameters carry the new values.
                    AddParámetros(oComando, RegistroOriginal, DatabaseStatusEnum.Actualmente)
                    AddParámetros(oComando, Me)
                    iRegistros = oComando.ExecuteNonQuery
                    oTransacción.Commit()
                    ' The snapshot is refreshed only after a successful commit, so a failed update
                    ' stays pending.
                    InicializaRegistro()
                Else
                    oTransacción.Rollback()
                End If

            Catch oExcepción As MySqlException
                If oTransacción IsNot Nothing Then
                    oTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Catch oExcepción As Exception
                If oTransacción IsNot Nothing Then
                    oTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                Throw oExcepción
            Finally
                If oComando IsNot Nothing Then
                    oComando.Dispose()
                End If
                If oTransacción IsNot Nothing Then
                    oTransacción.Dispose()
                End If
                If oConexión IsNot Nothing Then
                    oConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged("")

            Return iRegistros

        End Function

        ''' <summary>
        ''' Deletes the row matching this record's current values and returns the affected-row
        ''' count; the properties and snapshot are left untouched afterwards.
        ''' </summary>
        Public Function DeleteRecord() As Integer

            Dim iRegistros As Integer = 0

            RaiseEvent EstatusChanged(DatabaseStatusEnum.Delete)

            Dim cSentencia As String = GetSentenciaDelete()
            If cSentencia <> "" Then

                Dim oConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)

                Dim oTransacción As MySqlTransaction = Nothing
                Dim oComando As New MySqlCommand(cSentencia, oConexión, oTransacción)
                oComando.Parameters.Clear()
                ' Parameters are bound before the connection opens, using the current values with
                ' no suffix, so an edited but unsaved Código targets the new value, not the loaded
                ' one.
                AddParámetros(oComando, Me)

                Try
                    oConexión.Open()
                    oTransacción = oConexión.BeginTransaction
                    iRegistros = oComando.ExecuteNonQuery
                    oTransacción.Commit()
                Catch oExcepción As MySqlException
                    If oTransacción IsNot Nothing Then
                        oTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                    Throw oExcepción
                Catch oExcepción As Exception
                    If oTransacción IsNot Nothing Then
                        oTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(DatabaseStatusEnum.FillError)
                    Throw oExcepción
                Finally
                    If oComando IsNot Nothing Then
                        oComando.Dispose()
                    End If
                    If oTransacción IsNot Nothing Then
                        oTransacción.Dispose()
                    End If
                    If oConexión IsNot Nothing Then
                        oConexión.Dispose()
                    End If
                End Try

            End If

            RaiseEvent EstatusChanged("")

            Return iRegistros

        End Function
#End Region

#End Region

    End Class

End Namespace
