' Maps one dashboard row to an object and runs its MySQL reads and writes. FillRecord, AddRecord,
' UpdateRecord and UpdateReport copy the current values into RegistroOriginal through
' InicializaRegistro after a row is read or a commit succeeds. The two update builders compare
' against that copy so that they emit SET clauses only for the fields that changed. AddParámetros
' binds the fields as named parameters, with an optional suffix so that original and current
' values can share one command. Every database method raises EstatusChanged with a status text at
' the start, with an error text before it rethrows, and with an empty text when it succeeds.
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Comunes.Dashboards
    Partial Public Class Registro
        Inherits Estructura
        ''' <summary>
        ''' Evento cuando cambia el estatus del proceso (lectura, escritura o eliminación) del registro
        ''' </summary>
        ''' <param name="Estatus"></param>
        ''' <remarks></remarks>
        Public Shadows Event EstatusChanged(ByVal Estatus As String)
        ''' <summary>
        ''' Respaldo del registro original
        ''' </summary>
        ''' <remarks></remarks>
        Private aRegistroOriginal As Registro
        ''' <summary>
        ''' Respaldo del registro original
        ''' </summary>
        ''' <remarks></remarks>
        Public Property RegistroOriginal As Registro
            Get
                ' Stays Nothing until InicializaRegistro runs. GetSentenciaUpdate and
                ' GetSentenciaUpdateReport read it without checking for Nothing, so a load, an
                ' insert or InicializaRegistro must come before any update.
                Return aRegistroOriginal
            End Get
            Set(ByVal Value As Registro)
                aRegistroOriginal = Value
            End Set
        End Property
        ''' <summary>
        ''' Inicializa las propiedades del objeto
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Strings start as Nothing and numbers as 0. FillRecordFromDataReader skips NULL
            ' columns, so these defaults remain for any column the database returns as NULL.
            Me.Código = 0
            Me.Módulo = vbNullString
            Me.Tipo = 0
            Me.Nombre = vbNullString
            Me.Descripción = vbNullString
            Me.Reporte = vbNullString
            Me.SQLPersonalizado = vbNullString
        End Sub
        ''' <summary>
        ''' Asigna los valores de este objeto al objeto seleccionado
        ''' </summary>
        ''' <param name="Destino"></param>
        ''' <remarks></remarks>
        Public Sub Clonar(ByRef Destino As Registro)
            ' Replaces the caller's reference with a new object instead of writing into the
            ' existing one. The copy therefore never aliases Me, and later edits to Me leave it
            ' untouched.
            Destino = New Registro
            With Destino
                .Código = Me.Código
                .Módulo = Me.Módulo
                .Tipo = Me.Tipo
                .Nombre = Me.Nombre
                .Descripción = Me.Descripción
                .Reporte = Me.Reporte
                .SQLPersonalizado = Me.SQLPersonalizado
            End With
        End Sub
        ''' <summary>
        ''' Inicializa los respaldos para verificar si hay cambios en el objeto
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub InicializaRegistro()
            ' RegistroOriginal is a property passed ByRef, so after the call VB writes the new
            ' object that Clonar created back through the setter. That write-back is what replaces
            ' the snapshot.
            Me.Clonar(Me.RegistroOriginal)
        End Sub
        ''' <summary>
        ''' Columnas para visualizar el listado
        ''' </summary>
        ''' <param name="CarpetaRegEdit"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
            ' Builds the grid columns in display order, each tied to a field name. Código and Tipo
            ' are right-aligned with format 000000, so a Código of 42 shows as 000042. The text
            ' columns are left-aligned and have no format.
            Return New List(Of ZenriTor.Core.Database.Bases.Columna) From _
            {
                New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Código", .Campo = CampoCodigo, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaCentro, .Formato = "000000"},
                New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Módulo", .Campo = CampoModulo, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaCentro, .Formato = ""},
                New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Tipo", .Campo = CampoTipo, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DerechaCentro, .Formato = "000000"},
                New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Nombre", .Campo = CampoNombre, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaCentro, .Formato = ""},
                New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Descripción", .Campo = CampoDescripción, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaCentro, .Formato = ""},
                New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Reporte", .Campo = CampoReporte, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaCentro, .Formato = ""},
                New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Fuente de Datos", .Campo = CampoSQLPersonalizado, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IzquierdaCentro, .Formato = ""}
            }
        End Function
        ''' <summary>
        ''' Agrega el parámetros seleccionado
        ''' </summary>
        ''' <param name="MySqlComando"></param>
        ''' <param name="Objeto"></param>
        ''' <param name="Sufijo"></param>
        ''' <remarks></remarks>
        Public Overloads Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            ' Binds all seven fields under the parameter name plus Sufijo, whether or not the
            ' statement uses them. With SufijoParámetrosOriginales as the suffix the names differ
            ' from the unsuffixed ones, so UpdateRecord can bind the snapshot and the current
            ' values on one command without a name clash.
            With Objeto
                MySqlComando.Parameters.AddWithValue(ParámetroCodigo & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(ParámetroModulo & Sufijo, .Módulo)
                MySqlComando.Parameters.AddWithValue(ParámetroTipo & Sufijo, .Tipo)
                MySqlComando.Parameters.AddWithValue(ParámetroNombre & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue(ParámetroDescripción & Sufijo, .Descripción)
                MySqlComando.Parameters.AddWithValue(ParámetroReporte & Sufijo, .Reporte)
                MySqlComando.Parameters.AddWithValue(ParámetroSQLPersonalizado & Sufijo, .SQLPersonalizado)
            End With
        End Sub
        ''' <summary>
        ''' Devuelve la sentencia SQL para cargar el objeto
        ''' </summary>
        ''' <param name="ListaCampos"></param>
        ''' <param name="Parámetros"></param>
        ''' <param name="FullRecord"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetSentenciaSelect(ByVal FullRecord As Boolean, Optional ByVal ListaCampos As String = "das_cod,das_mod,das_tip,das_nom,das_des,das_rep,das_sql_per", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            ' When FullRecord is False, any ListaCampos the caller passed is discarded for
            ' ListaCamposMínimo. A caller's own list only takes effect when FullRecord is True.
            If FullRecord = False Then ListaCampos = ListaCamposMínimo
            ' The query text is the shared SELECT prefix, the chosen field list and the FROM part,
            ' joined in that order. The library function then applies Parámetros for the MySQL
            ' server type.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentenciaSelect & ListaCampos & SentenciaFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function
        ''' <summary>
        ''' Devuelve la sentencia SQL para cargar el listado
        ''' </summary>
        ''' <param name="FullRecord"></param>
        ''' <param name="Parámetros"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Shared Function GetSentenciaSelectForFindRecord(ByVal FullRecord As Boolean, Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            Dim ListaCampos As String = ListaCamposForFindRecord
            ' Same pattern as GetSentenciaSelect, but it starts from the list-view field list and
            ' switches to that list's minimal variant when FullRecord is False.
            If FullRecord = False Then ListaCampos = ListaCamposForFindRecordMínimo
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentenciaSelect & ListaCampos & SentenciaFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function
        ''' <summary>
        ''' Devuelve la sentencia SQL para cargar el reporte
        ''' </summary>
        ''' <param name="FullRecord"></param>
        ''' <param name="Parámetros"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Shared Function GetSentenciaSelectForReports(ByVal FullRecord As Boolean, Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            Dim ListaCampos As String = ListaCamposForReports
            ' Same pattern again, using the report field list and its minimal variant.
            If FullRecord = False Then ListaCampos = ListaCamposForReportsMínimo
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentenciaSelect & ListaCampos & SentenciaFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function
        ''' <summary>
        ''' Devuelve la sentencia SQL para agregar el objeto
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetSentenciaInsert() As String
            Dim Valores As String = ValoresInsert()
            ' The column list is ListaCampos with every PrefijoAlias occurrence removed, so the
            ' INSERT names plain columns. The values part comes from ValoresInsert, and the
            ' closing parenthesis is appended here.
            Return SentenciaInsert & ListaCampos.Replace(PrefijoAlias, vbNullString) & SentenciaInsertValues & Valores & ")"
        End Function
        ''' <summary>
        ''' Devuelve la sentencia SQL para eliminar el objeto
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetSentenciaDelete() As String
            ' The statement ends with the Código parameter name, so the row is chosen by the
            ' current Código that DeleteRecord binds without a suffix.
            Return SentenciaDelete & ParámetroCodigo
        End Function
        ''' <summary>
        ''' Devuelve la sentencia SQL para actualizar los datos del objeto
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function GetSentenciaUpdate() As String
            Dim Sentencia As String = vbNullString
            Dim Sets As String = Nothing
            ' Compares only Código, Módulo, Tipo, Nombre and Descripción with the snapshot.
            ' Reporte and SQLPersonalizado belong to GetSentenciaUpdateReport. VB's string <>
            ' treats Nothing and an empty string as equal, so a change between the two does not
            ' count. With no change, vbNullString is returned, and UpdateRecord then rolls back.
            If Me.Código <> Me.RegistroOriginal.Código OrElse Me.Módulo <> Me.RegistroOriginal.Módulo OrElse Me.Tipo <> Me.RegistroOriginal.Tipo OrElse Me.Nombre <> Me.RegistroOriginal.Nombre OrElse Me.Descripción <> Me.RegistroOriginal.Descripción Then
                Sentencia = SentenciaUpdate
                If Me.Código <> Me.RegistroOriginal.Código Then Sets &= SetCodigo & ","
                If Me.Módulo <> Me.RegistroOriginal.Módulo Then Sets &= SetModulo & ","
                If Me.Tipo <> Me.RegistroOriginal.Tipo Then Sets &= SetTipo & ","
                If Me.Nombre <> Me.RegistroOriginal.Nombre Then Sets &= SetNombre & ","
                If Me.Descripción <> Me.RegistroOriginal.Descripción Then Sets &= SetDescripción & ","
                ' The outer test guarantees at least one fragment, so Sets is never empty here.
                ' Dropping the last character removes the trailing comma: with only Tipo and
                ' Nombre changed, "SetTipo,SetNombre," becomes "SetTipo,SetNombre".
                Sets = Sets.Substring(0, Sets.Length - 1)
                ' The WHERE clause names the Código parameter with the originals suffix, so the
                ' row is found by its old Código even when Código itself is being changed. This is
                ' why UpdateRecord binds the snapshot with that suffix.
                Sentencia &= Sets & WhereCodigo & SufijoParámetrosOriginales
            End If
            Return Sentencia
        End Function
        ''' <summary>
        ''' Devuelve la sentencia SQL para actualizar los datos del reporte
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function GetSentenciaUpdateReport() As String
            Dim Sentencia As String = vbNullString
            Dim Sets As String = Nothing
            ' Checks only Reporte and SQLPersonalizado against the snapshot and returns
            ' vbNullString when neither differs. The comma trimming below works as in
            ' GetSentenciaUpdate.
            If Me.Reporte <> Me.RegistroOriginal.Reporte OrElse Me.SQLPersonalizado <> Me.RegistroOriginal.SQLPersonalizado Then
                Sentencia = SentenciaUpdate
                If Me.Reporte <> Me.RegistroOriginal.Reporte Then Sets &= SetReporte & ","
                If Me.SQLPersonalizado <> Me.RegistroOriginal.SQLPersonalizado Then Sets &= SetSQLPersonalizado & ","
                Sets = Sets.Substring(0, Sets.Length - 1)
                ' This WHERE uses the unsuffixed Código parameter, so UpdateReport matches the row
                ' by the current Código and needs only the current values bound.
                Sentencia &= Sets & WhereCodigo
            End If
            Return Sentencia
        End Function
        ''' <summary>
        ''' Carga el registro
        ''' </summary>
        ''' <param name="Parámetros"></param>
        ''' <param name="FullRecord"></param>
        ''' <remarks></remarks>
        Public Function FillRecord(ByVal FullRecord As Boolean, Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            ' Listeners get the reading status first. On success the empty status at the end
            ' follows; on failure they get the error status instead.
            RaiseEvent EstatusChanged(EstatusLeyendoRecord)
            Dim RecordCount As Integer = 0
            ' Passes the full inherited field list; GetSentenciaSelect swaps it for the minimal
            ' list when FullRecord is False.
            Dim SentenciaSQL As String = Me.GetSentenciaSelect(FullRecord, ListaCampos, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, MySqlConexión)
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection makes closing the reader also close the connection. The Finally
                ' block still disposes the command and the connection.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Every row overwrites this same object and resets the snapshot. With several
                ' matches the object ends up holding the last row, and RecordCount tells the
                ' caller how many rows matched. Zero rows leave the object and the snapshot
                ' unchanged and return 0.
                While MySqlDataReader.Read()
                    Me.FillRecordFromDataReader(MySqlDataReader)
                    Me.InicializaRegistro()
                    RecordCount += 1
                End While
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                ' The error status is raised just before the exception is rethrown. The empty
                ' status below is then never reached, so after a failure the error text is the
                ' last status listeners see.
                RaiseEvent EstatusChanged(EstatusCatchError)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(EstatusCatchError)
                Throw Exception
            Finally
                ' Runs on both success and failure. The reader is closed before the command and
                ' the connection are disposed.
                If (MySqlDataReader IsNot Nothing) Then MySqlDataReader.Close()
                If (MySqlComando IsNot Nothing) Then MySqlComando.Dispose()
                If (MySqlConexión IsNot Nothing) Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(vbNullString)
            Return RecordCount
        End Function
        ''' <summary>
        ''' Asigna los campos desde el DataReader seleccionado
        ''' </summary>
        ''' <param name="DataReader"></param>
        ''' <remarks></remarks>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            ' A NULL column leaves the property at its current value instead of clearing it, so a
            ' reused object can keep values from an earlier row. These five columns are read
            ' without a guard, so any SELECT fed here must return them under these field names.
            If Not IsDBNull(DataReader(CampoCodigo)) Then Me.Código = CInt(DataReader(CampoCodigo))
            If Not IsDBNull(DataReader(CampoModulo)) Then Me.Módulo = DataReader(CampoModulo)
            If Not IsDBNull(DataReader(CampoTipo)) Then Me.Tipo = CShort(DataReader(CampoTipo))
            If Not IsDBNull(DataReader(CampoNombre)) Then Me.Nombre = DataReader(CampoNombre)
            If Not IsDBNull(DataReader(CampoDescripción)) Then Me.Descripción = DataReader(CampoDescripción)
            ' Reporte and SQLPersonalizado are read inside empty Catch blocks. If reading either
            ' one throws, for example because the result set has no such column, the value stays
            ' as it was and the load continues.
            Try
                If Not IsDBNull(DataReader(CampoReporte)) Then Me.Reporte = DataReader(CampoReporte)
            Catch Exception As Exception

            End Try
            Try
                If Not IsDBNull(DataReader(CampoSQLPersonalizado)) Then Me.SQLPersonalizado = DataReader(CampoSQLPersonalizado)
            Catch Exception As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Agrega el registro y devuelve el número de registros afectados
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(EstatusInsertandoRecord)
            Dim RecordCount As Integer = 0
            Dim Sentencia As String = vbNullString
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                ' The INSERT text is built only after the transaction has started. An empty
                ' statement rolls back and returns 0 without touching the table.
                MySqlTransacción = MySqlConexión.BeginTransaction()
                Sentencia = Me.GetSentenciaInsert()
                If Sentencia <> vbNullString Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    Me.AddParámetros(MySqlComando, Me)
                    ' Código takes whatever scalar the INSERT statement returns, converted
                    ' implicitly from Object. RecordCount is fixed at 1 because ExecuteScalar
                    ' reports no affected-row count.
                    Me.Código = MySqlComando.ExecuteScalar()
                    RecordCount = 1
                    MySqlTransacción.Commit()
                    ' The snapshot is taken after the commit so that it includes the new Código. A
                    ' later UpdateRecord then compares against the stored row.
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                ' The transaction is still Nothing if Open failed before BeginTransaction ran,
                ' hence the check before Rollback.
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(EstatusCatchError)
                Throw MySqlException
            Catch Exception As Exception
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(EstatusCatchError)
                Throw Exception
            Finally
                ' Disposes the command, then the transaction, then the connection, on both success
                ' and failure.
                If (MySqlComando IsNot Nothing) Then MySqlComando.Dispose()
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Dispose()
                If (MySqlConexión IsNot Nothing) Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(vbNullString)
            Return RecordCount
        End Function
        ''' <summary>
        ''' Actualiza el registro y devuelve el número de registros afectados
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(EstatusUpdandoRecord)
            Dim RecordCount As Integer = 0
            Dim Sentencia As String = vbNullString
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()
                ' GetSentenciaUpdate reads RegistroOriginal, so this object must have been loaded,
                ' inserted or initialised before this call.
                Sentencia = Me.GetSentenciaUpdate()
                If Sentencia <> vbNullString Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' The snapshot is bound with SufijoParámetrosOriginales for the WHERE clause,
                    ' and the current values are bound without a suffix for the SET clause.
                    ' Because the parameters are named, the binding order does not matter.
                    Me.AddParámetros(MySqlComando, Me.RegistroOriginal, SufijoParámetrosOriginales)
                    Me.AddParámetros(MySqlComando, Me)
                    ' RecordCount is the affected-row count reported by the server.
                    RecordCount = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    ' Resetting the snapshot after the commit means an immediate second
                    ' UpdateRecord finds no changes and returns 0. It also resets Reporte and
                    ' SQLPersonalizado, so unsaved edits to them stop counting for UpdateReport.
                    Me.InicializaRegistro()
                Else
                    ' No changed field: nothing runs and 0 is returned.
                    MySqlTransacción.Rollback()
                End If
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(EstatusCatchError)
                Throw MySqlException
            Catch Exception As Exception
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(EstatusCatchError)
                Throw Exception
            Finally
                If (MySqlComando IsNot Nothing) Then MySqlComando.Dispose()
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Dispose()
                If (MySqlConexión IsNot Nothing) Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(vbNullString)
            Return RecordCount
        End Function
        ''' <summary>
        ''' Actualiza el reporte y devuelve el número de registros afectados
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function UpdateReport() As Integer
            RaiseEvent EstatusChanged(EstatusUpdandoRecord)
            Dim RecordCount As Integer = 0
            Dim Sentencia As String = vbNullString
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()
                ' Only Reporte and SQLPersonalizado are considered here; edits to the other five
                ' fields are left for UpdateRecord.
                Sentencia = Me.GetSentenciaUpdateReport()
                If Sentencia <> vbNullString Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' Binds only the current values, without a suffix, to match the unsuffixed
                    ' WHERE from GetSentenciaUpdateReport.
                    Me.AddParámetros(MySqlComando, Me)
                    RecordCount = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    ' This resets the whole snapshot, so unsaved edits to the other five fields
                    ' stop being detected. If both kinds of edits are pending, run UpdateRecord
                    ' first.
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(EstatusCatchError)
                Throw MySqlException
            Catch Exception As Exception
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(EstatusCatchError)
                Throw Exception
            Finally
                If (MySqlComando IsNot Nothing) Then MySqlComando.Dispose()
                If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Dispose()
                If (MySqlConexión IsNot Nothing) Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(vbNullString)
            Return RecordCount
        End Function
        ''' <summary>
        ''' Elimina el registro y devuelve el número de registros afectados
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(EstatusEliminandoRecord)
            Dim RecordCount As Integer = 0
            ' The statement and its parameters are prepared before the connection opens. All seven
            ' current values are bound, and the statement uses the Código parameter.
            Dim Sentencia As String = Me.GetSentenciaDelete()
            If Sentencia <> vbNullString Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                Me.AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    ' Returns the affected-row count. Neither the object nor its snapshot is
                    ' changed, so the instance still holds the deleted row's values.
                    RecordCount = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                    If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(EstatusCatchError)
                    Throw MySqlException
                Catch Exception As Exception
                    If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(EstatusCatchError)
                    Throw Exception
                Finally
                    If (MySqlComando IsNot Nothing) Then MySqlComando.Dispose()
                    If (MySqlTransacción IsNot Nothing) Then MySqlTransacción.Dispose()
                    If (MySqlConexión IsNot Nothing) Then MySqlConexión.Dispose()
                End Try
            End If
            ' The empty status marks the end of the delete. It is also raised when the statement
            ' was empty and nothing ran.
            RaiseEvent EstatusChanged(vbNullString)
            Return RecordCount
        End Function
    End Class
End Namespace
