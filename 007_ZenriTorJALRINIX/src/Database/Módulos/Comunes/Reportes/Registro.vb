' Maps one row of the reportes table to an object and runs its MySQL select, insert, update and
' delete. Each load or save ends with InicializaRegistro, which copies the current values into
' RegistroOriginal. The update builders compare against that copy and emit only the changed
' columns, so InicializaRegistro must have run before an update is built; FillRecord and AddRecord
' both call it. Parameters always come from AddParámetros, whose names match the ?rep_xxx
' placeholders in the statements. Every database method raises EstatusChanged with a progress text
' first, an error text before rethrowing, and an empty text on success.
Option Explicit On
Option Strict On
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Comunes.Reportes

    Public Class Registro
        Inherits Estructura

        ''' <summary>
        ''' Raised with a progress text when an operation begins, with TextosGlobal.ErrorInesperado
        ''' just before an exception is rethrown, and with an empty string once the operation
        ''' completes.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Holds a copy of the last loaded or saved values. It stays Nothing until
        ''' InicializaRegistro runs, yet GetSentenciaUpdate and GetSentenciaUpdateReport read its
        ''' members directly.
        ''' </summary>
        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' Starts with code 0 and empty strings, so comparisons and parameters get values rather
        ''' than Nothing.
        ''' </summary>
        Public Sub New()

            Me.Código = 0
            Me.Módulo = String.Empty
            Me.Tipo = 0
            Me.Nombre = String.Empty
            Me.Descripción = String.Empty
            Me.Reporte = String.Empty
            Me.SQLPersonalizado = String.Empty

        End Sub

        ''' <summary>
        ''' Destino is replaced by a new object rather than filled in, which is why it is ByRef; the
        ''' caller's variable ends up pointing to an independent copy of the seven fields.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)

            '----- Creación del objeto destino

            Destino = New Registro With
                {
                    .Código = Me.Código,
                    .Módulo = Me.Módulo,
                    .Tipo = Me.Tipo,
                    .Nombre = Me.Nombre,
                    .Descripción = Me.Descripción,
                    .Reporte = Me.Reporte,
                    .SQLPersonalizado = Me.SQLPersonalizado
                }

        End Sub

        Public Sub InicializaRegistro()

            ' Passing a property ByRef makes Visual Basic write the new copy back through the
            ' setter, so RegistroOriginal receives a fresh object that later edits to Me do not
            ' touch.
            Me.Clonar(Me.RegistroOriginal)

        End Sub

        ''' <summary>
        ''' Grid layout for finding records: each entry pairs a header with its column name. The
        ''' numeric code and type columns are right-aligned with the Número format, and the text
        ''' columns are left-aligned.
        ''' </summary>
        Public Overloads Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)

            Return New List(Of Columna) From
                {
                    New Columna With {.Texto = "Código", .Campo = "rep_cod", .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = "Número"},
                    New Columna With {.Texto = "Módulo", .Campo = "rep_mod", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = "Tipo", .Campo = "rep_tip", .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = "Número"},
                    New Columna With {.Texto = "Nombre", .Campo = "rep_nom", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = "Descripción", .Campo = "rep_des", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = "Reporte", .Campo = "rep_rep", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = "SQL Personalizado", .Campo = "rep_sql_per", .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty}
                }

        End Function

        ''' <summary>
        ''' Adds all seven fields as ?rep_xxx followed by Sufijo, even when the statement uses
        ''' fewer. With Sufijo "_wher" the code becomes ?rep_cod_wher, the placeholder in the WHERE
        ''' clause of GetSentenciaUpdate.
        ''' </summary>
        Public Overloads Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")

            With Objeto

                MySqlComando.Parameters.AddWithValue("?rep_cod" & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue("?rep_mod" & Sufijo, .Módulo)
                MySqlComando.Parameters.AddWithValue("?rep_tip" & Sufijo, .Tipo)
                MySqlComando.Parameters.AddWithValue("?rep_nom" & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue("?rep_des" & Sufijo, .Descripción)
                MySqlComando.Parameters.AddWithValue("?rep_rep" & Sufijo, .Reporte)
                MySqlComando.Parameters.AddWithValue("?rep_sql_per" & Sufijo, .SQLPersonalizado)

            End With

        End Sub

        ''' <summary>
        ''' ListaCampos defaults to all seven columns but is overwritten by
        ''' Estructura.ListaCamposSmall when FullRecord is False, so a custom list only takes effect
        ''' for full records. The base statement and Parámetros go to Funciones.GetSentenciaSelect,
        ''' whose result is returned.
        ''' </summary>
        Public Overloads Shared Function GetSentenciaSelect(ByVal FullRecord As Boolean, Optional ByVal ListaCampos As String = "rep_cod,rep_mod,rep_tip,rep_nom,rep_des,rep_rep,rep_sql_per", Optional ByVal Parámetros As Parámetros = Nothing) As String

            If Not FullRecord Then ListaCampos = Estructura.ListaCamposSmall

            Return Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM " & Estructura.TableName & ";", Parámetros, ServidoresEnum.MySQL, True)

        End Function

        ''' <summary>
        ''' Same pattern as GetSentenciaSelect, but it starts from the find-record field list and
        ''' switches to its small variant when FullRecord is False.
        ''' </summary>
        Public Overloads Shared Function GetSentenciaSelectForFindRecord(ByVal FullRecord As Boolean, Optional ByVal Parámetros As Parámetros = Nothing) As String

            Dim ListaCampos As String = Estructura.ListaCamposForFindRecord

            If Not FullRecord Then ListaCampos = Estructura.ListaCamposForFindRecordSmall

            Return Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM " & Estructura.TableName & ";", Parámetros, ServidoresEnum.MySQL, True)

        End Function

        ''' <summary>
        ''' Same pattern, using the report field lists.
        ''' </summary>
        Public Overloads Shared Function GetSentenciaSelectForReports(ByVal FullRecord As Boolean, Optional ByVal Parámetros As Parámetros = Nothing) As String

            Dim ListaCampos As String = Estructura.ListaCamposForReports

            If Not FullRecord Then ListaCampos = Estructura.ListaCamposForReportsSmall

            Return Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM " & Estructura.TableName & ";", Parámetros, ServidoresEnum.MySQL, True)

        End Function

        Public Overloads Shared Function GetSentenciaInsert() As String

            Dim FullRecord As Boolean = True
            ' The insert names its columns (rep_cod is AUTO_INCREMENT) and returns the new rep_cod,
            ' which AddRecord reads as Código.
            Dim Comando As String = GetSentenciaSelect(FullRecord).Replace(ListaCampos, String.Empty)

            Return "INSERT INTO " & TableName & " (rep_mod,rep_tip,rep_nom,rep_des,rep_rep,rep_sql_per) VALUES (?rep_mod,?rep_tip,?rep_nom,?rep_des,?rep_rep,?rep_sql_per); SELECT LAST_INSERT_ID();"
        End Function

        ''' <summary>
        ''' The statement always has text, and it matches the row by the parameter ?rep_cod.
        ''' </summary>
        Public Overloads Shared Function GetSentenciaDelete() As String

            Return "DELETE FROM reportes" & vbCrLf &
                             "WHERE rep_cod = ?rep_cod"
        End Function

        ''' <summary>
        ''' Builds an UPDATE for the five descriptive columns only; Reporte and SQLPersonalizado are
        ''' left to GetSentenciaUpdateReport. Returns an empty string when none of the five differs
        ''' from RegistroOriginal, which UpdateRecord treats as nothing to save.
        ''' </summary>
        Public Overloads Function GetSentenciaUpdate() As String

            Dim SQLUpdate As String = String.Empty

            If Me.Código <> Me.RegistroOriginal.Código OrElse Me.Módulo <> Me.RegistroOriginal.Módulo OrElse Me.Tipo <> Me.RegistroOriginal.Tipo OrElse Me.Nombre <> Me.RegistroOriginal.Nombre OrElse Me.Descripción <> Me.RegistroOriginal.Descripción Then

                SQLUpdate = "UPDATE reportes SET" & vbCrLf

                ' The key itself may change: SET uses the new ?rep_cod while WHERE uses
                ' ?rep_cod_wher, the original code. Example: changing Código from 5 to 8 gives SET
                ' rep_cod = 8 ... WHERE rep_cod = 5.
                If Me.Código <> Me.RegistroOriginal.Código Then SQLUpdate &= "    rep_cod = ?rep_cod," & vbCrLf
                If Me.Módulo <> Me.RegistroOriginal.Módulo Then SQLUpdate &= "    rep_mod = ?rep_mod," & vbCrLf
                If Me.Tipo <> Me.RegistroOriginal.Tipo Then SQLUpdate &= "    rep_tip = ?rep_tip," & vbCrLf
                If Me.Nombre <> Me.RegistroOriginal.Nombre Then SQLUpdate &= "    rep_nom = ?rep_nom," & vbCrLf
                If Me.Descripción <> Me.RegistroOriginal.Descripción Then SQLUpdate &= "    rep_des = ?rep_des," & vbCrLf

                'Eliminando la última coma
                SQLUpdate = SQLUpdate.Substring(0, SQLUpdate.Length - 3)

                ' Each SET line ends with a comma followed by vbCrLf. The previous step cuts those
                ' three characters off the last line, so a new vbCrLf is added here before WHERE.
                ' For example, "rep_nom = ?rep_nom," plus CR and LF becomes "rep_nom = ?rep_nom".
                SQLUpdate &= vbCrLf & "WHERE rep_cod = ?rep_cod_wher" & ";"

            End If

            Return SQLUpdate
        End Function

        ''' <summary>
        ''' Counterpart for the two report columns. Its WHERE uses the current ?rep_cod, so it
        ''' matches the stored row only while Código equals the saved code. Returns empty when
        ''' neither column has changed.
        ''' </summary>
        Public Function GetSentenciaUpdateReport() As String

            Dim SQLUpdate As String = String.Empty

            If Me.Reporte <> Me.RegistroOriginal.Reporte OrElse Me.SQLPersonalizado <> Me.RegistroOriginal.SQLPersonalizado Then

                SQLUpdate = "UPDATE reportes SET" & vbCrLf

                If Me.Reporte <> Me.RegistroOriginal.Reporte Then SQLUpdate &= "    rep_rep = ?rep_rep," & vbCrLf
                If Me.SQLPersonalizado <> Me.RegistroOriginal.SQLPersonalizado Then SQLUpdate &= "    rep_sql_per = ?rep_sql_per," & vbCrLf

                'Eliminando la última coma
                SQLUpdate = SQLUpdate.Substring(0, SQLUpdate.Length - 3)

                ' The same three-character trim precedes this clause. With only Reporte changed,
                ' the text is "UPDATE reportes SET", then "rep_rep = ?rep_rep", then this WHERE
                ' line.
                SQLUpdate &= vbCrLf & "WHERE rep_cod = ?rep_cod" & ";"

            End If

            Return SQLUpdate
        End Function

        ''' <summary>
        ''' Runs the select and copies each row into this object, resetting the snapshot after every
        ''' row, so with several rows the object ends up holding the last one. Returns the row
        ''' count; with zero rows the object and snapshot stay as they were.
        ''' </summary>
        Public Function FillRecord(ByVal FullRecord As Boolean, Optional ByVal Parámetros As Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(TextosGlobal.Preparando)
            Dim Registros As Integer = 0
            Dim Comando As String = GetSentenciaSelect(FullRecord, , Parámetros)
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Comando, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()
                ' CloseConnection ties the connection to the reader, so closing the reader in
                ' Finally also closes the connection.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlDataReader.Read
                    Me.FillRecordFromDataReader(MySqlDataReader)
                    Me.InicializaRegistro()
                    Registros += 1
                Loop
            Catch MySqlException As MySqlException
                ' The status is set before rethrowing, so the empty-status line after the Try
                ' block runs only on success.
                RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                Throw Exception
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
            Return Registros

        End Function

        ''' <summary>
        ''' Columns holding DBNull leave the current property value. The first five columns must be
        ''' present in the result, because reading a missing column name from a data reader throws.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)

            If Not IsDBNull(DataReader.Item("rep_cod")) Then Me.Código = CInt(DataReader("rep_cod"))
            If Not IsDBNull(DataReader.Item("rep_mod")) Then Me.Módulo = CStr(DataReader("rep_mod"))
            If Not IsDBNull(DataReader.Item("rep_tip")) Then Me.Tipo = CShort(DataReader("rep_tip"))
            If Not IsDBNull(DataReader.Item("rep_nom")) Then Me.Nombre = CStr(DataReader("rep_nom"))
            If Not IsDBNull(DataReader.Item("rep_des")) Then Me.Descripción = CStr(DataReader("rep_des"))

            ' Any exception while reading rep_rep or rep_sql_per is swallowed. A result set
            ' without these columns, or a value that fails CStr, leaves the current Reporte or
            ' SQLPersonalizado in place and the fill continues.
            Try
                If Not IsDBNull(DataReader.Item("rep_rep")) Then Me.Reporte = CStr(DataReader("rep_rep"))
            Catch ex As Exception
            End Try

            Try
                If Not IsDBNull(DataReader.Item("rep_sql_per")) Then Me.SQLPersonalizado = CStr(DataReader("rep_sql_per"))
            Catch ex As Exception
            End Try

        End Sub

        ''' <summary>
        ''' Inserts this object inside a transaction, stores the generated key in Código and returns
        ''' 1. The snapshot is reset only after the commit, so it includes the new code.
        ''' </summary>
        Public Function AddRecord() As Integer

            RaiseEvent EstatusChanged(TextosGlobal.Guardando)
            Dim Registros As Integer = 0
            Dim Cadena As String = String.Empty

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Cadena, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                Cadena = Me.GetSentenciaInsert
                If Not Cadena = String.Empty Then
                    MySqlComando.CommandText = Cadena
                    MySqlComando.Parameters.Clear()
                    Registro.AddParámetros(MySqlComando, Me)
                    ' ExecuteScalar returns the first column of the first result set. The INSERT
                    ' produces none, so the value is the LAST_INSERT_ID selected after it.
                    Me.Código = CInt(MySqlComando.ExecuteScalar)
                    Registros = 1
                    MySqlTransacción.Commit()
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySqlException As MySqlException
                ' The transaction is still Nothing if the failure happened before
                ' BeginTransaction, for example in Open, hence the check before rolling back.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                Throw MySqlException
            Catch Exception As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                Throw Exception
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
            Return Registros

        End Function

        ''' <summary>
        ''' Saves changes to the five descriptive columns and returns the affected row count. When
        ''' nothing changed, it rolls back the empty transaction and returns 0 without touching the
        ''' snapshot.
        ''' </summary>
        Public Function UpdateRecord() As Integer

            RaiseEvent EstatusChanged(TextosGlobal.Guardando)
            Dim Registros As Integer = 0
            Dim Cadena As String = String.Empty

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Cadena, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                Cadena = Me.GetSentenciaUpdate
                If Not Cadena = String.Empty Then
                    MySqlComando.CommandText = Cadena
                    MySqlComando.Parameters.Clear()
                    ' The original values are added with the _wher suffix for the WHERE clause and
                    ' the current values without a suffix for SET. Both sets are needed because
                    ' the statement can change rep_cod.
                    Registro.AddParámetros(MySqlComando, Me.RegistroOriginal, "_wher")
                    Registro.AddParámetros(MySqlComando, Me)
                    Registros = MySqlComando.ExecuteNonQuery
                    MySqlTransacción.Commit()
                    ' The snapshot copies every field, including Reporte and SQLPersonalizado, so
                    ' pending report edits no longer differ from it after this point.
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySqlException As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                Throw MySqlException
            Catch Exception As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                Throw Exception
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
            Return Registros

        End Function

        ''' <summary>
        ''' Saves only the report text and the custom SQL, following the same transaction, rollback
        ''' and return pattern as UpdateRecord.
        ''' </summary>
        Public Function UpdateReport() As Integer

            RaiseEvent EstatusChanged(TextosGlobal.Guardando)
            Dim Registros As Integer = 0
            Dim Cadena As String = String.Empty

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Cadena, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                Cadena = Me.GetSentenciaUpdateReport
                If Not Cadena = String.Empty Then
                    MySqlComando.CommandText = Cadena
                    MySqlComando.Parameters.Clear()
                    Registro.AddParámetros(MySqlComando, Me)
                    Registros = MySqlComando.ExecuteNonQuery
                    MySqlTransacción.Commit()
                    ' As in UpdateRecord, the reset snapshot covers all seven fields, so pending
                    ' changes to the descriptive columns stop showing up in GetSentenciaUpdate.
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySqlException As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                Throw MySqlException
            Catch Exception As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                Throw Exception
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
            Return Registros

        End Function

        ''' <summary>
        ''' Deletes the row whose code equals the current Código and returns the affected row count,
        ''' which is 0 when no row matched. The snapshot is left unchanged.
        ''' </summary>
        Public Function DeleteRecord() As Integer

            RaiseEvent EstatusChanged(TextosGlobal.Eliminando)
            Dim Registros As Integer = 0
            Dim Cadena As String = GetSentenciaDelete()
            If Not Cadena = String.Empty Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(Cadena, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                ' All seven parameters are added, although the statement reads only ?rep_cod.
                Registro.AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    Registros = MySqlComando.ExecuteNonQuery
                    MySqlTransacción.Commit()
                Catch MySqlException As MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                    Throw MySqlException
                Catch Exception As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(TextosGlobal.ErrorInesperado)
                    Throw Exception
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(String.Empty)
            Return Registros

        End Function

    End Class

End Namespace
