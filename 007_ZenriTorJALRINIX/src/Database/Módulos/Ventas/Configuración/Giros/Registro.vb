' Represents one row of the giro table and reads, inserts, updates or deletes it, each time
' through its own MySQL connection and, for writes, a transaction. RegistroOriginal holds a copy
' of the last loaded or saved values. GetSentenciaUpdate diffs against that copy, so
' InicializaRegistro must run after a load or save and before UpdateRecord. Statement pieces,
' field names and parameter names come from the imported EstructuraGlobal; AddParámetros binds the
' field values to them. Each data method raises EstatusChanged with a working state, then with ""
' on success or Conectado before rethrowing.
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.EstructuraGlobal
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Ventas.Configuración.Giros
    Public Class Registro
        Inherits Estructura
        ''' <summary>
        ''' Per instance and independent of the collection's event; it follows the same
        ''' working-state, then "" or Conectado, sequence.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Reads the single highest code (descending order, one row) and returns the next folio
        ''' after it, upper-cased. On an empty table the code passed on is "", as set in New. Errors
        ''' are passed on to the caller.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo() As String
            Dim Código As String = ""
            Dim Objeto As New Registro
            Try
                Objeto.FillRecord(New Core.Database.Parámetros With {.OrderBy = OrderBy_Código_Desc, .NúmeroRegistros = 1})
                Código = Objeto.Código
                Código = Core.Funciones.Folios.GetSiguienteFolio(Código, True)
            Catch ex As MySql.Data.MySqlClient.MySqlException
                Throw ex
            Catch ex As Exception
                Throw ex
            End Try
            ' Whatever case GetSiguienteFolio returns, the caller gets it upper-cased; for example
            ' "ab12" becomes "AB12".
            Return Código.ToUpper
        End Function

        ''' <summary>
        ''' Destino is ByRef and is replaced by a new Registro, so whatever object the caller passed
        ''' is not modified. The copy carries only Código and Nombre; its RegistroOriginal stays
        ''' Nothing.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Código = Me.Código
                .Nombre = Me.Nombre
            End With
        End Sub

        ''' <summary>
        ''' Because Clonar replaces Objeto, each call stores a fresh copy of the current values in
        ''' RegistroOriginal rather than editing the old snapshot. For example, after loading Código
        ''' "A01" and Nombre "X", the snapshot holds "A01" and "X", and later edits to Me do not
        ''' reach it.
        ''' </summary>
        Public Sub InicializaRegistro()
            Dim Objeto As Registro = Me.RegistroOriginal
            Me.Clonar(Objeto)
            Me.RegistroOriginal = Objeto
        End Sub

        ''' <summary>
        ''' Nothing until InicializaRegistro first runs. GetSentenciaUpdate reads its fields, so
        ''' calling that before a snapshot exists throws.
        ''' </summary>
        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' Both fields start as "", which is what FillRecord leaves in place when no row or a null
        ''' column is read.
        ''' </summary>
        Sub New()
            MyBase.New
            Me.Código = ""
            Me.Nombre = ""
        End Sub

        ''' <summary>
        ''' Builds the two left-aligned, unformatted lookup columns, with their captions and field
        ''' names taken from the EstructuraGlobal constants.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Dim Columnas As New List(Of Core.Database.Bases.Columna)
            Columnas.Add(New Core.Database.Bases.Columna With {.Texto = FindCódigo_Texto, .Campo = FindCódigo_Campo1, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Left, .Formato = ""})
            Columnas.Add(New Core.Database.Bases.Columna With {.Texto = FindNombre_Texto, .Campo = FindNombre_Campo1, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Left, .Formato = ""})
            Return Columnas
        End Function

        ''' <summary>
        ''' Adds one parameter per field, named after the field constant with Sufijo appended.
        ''' Calling it once with Sufijo_Original and once without gives four distinct parameters.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(Campo_Código & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(Campo_Nombre & Sufijo, .Nombre)
            End With
        End Sub

        ''' <summary>
        ''' Puts the field list between SentenciaSELECT_A and SentenciaSELECT_B and passes the
        ''' result to the shared builder together with Parámetros. With the default list, the text
        ''' passed on is SentenciaSELECT_A &amp; "vcg_cod,vcg_nom" &amp; SentenciaSELECT_B.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = ListaCampos, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SentenciaSELECT_A & ListaCampos & SentenciaSELECT_B, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = ListaCamposForFindRecord, Optional Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SentenciaSELECT_A & ListaCamposForFindRecord & SentenciaSELECT_B, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SentenciaSelectForReports, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' The insert and delete texts are fixed; their values come only from the parameters that
        ''' AddParámetros adds.
        ''' </summary>
        Public Shared Function GetSentenciaInsert() As String
            Return SentenciaINSERT_A
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return SentenciaDELETE
        End Function

        ''' <summary>
        ''' Builds an update that sets only the fields that differ from RegistroOriginal and returns
        ''' "" when nothing changed. For example, if only Nombre changed from "X" to "Y", the text
        ''' is SentenciaUPDATE_A plus SentenciaUPDATE_B2 plus SentenciaUPDATE_C.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim Sentencia As String = ""
            Dim Cambios As Boolean = (Me.Código <> RegistroOriginal.Código _
            OrElse Me.Nombre <> RegistroOriginal.Nombre)

            If Cambios Then
                Sentencia = SentenciaUPDATE_A
                If Me.Código <> RegistroOriginal.Código Then Sentencia &= SentenciaUPDATE_B1
                If Me.Nombre <> RegistroOriginal.Nombre Then Sentencia &= SentenciaUPDATE_B2
                ' The last character of the joined pieces is cut off before SentenciaUPDATE_C is
                ' appended.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1) & SentenciaUPDATE_C
            End If

            Return Sentencia
        End Function

        ''' <summary>
        ''' Every matched row is written into this same object, so with several rows the last one
        ''' wins. For example, three rows leave the third row's values in Me and return 3; no rows
        ''' leave the fields untouched and return 0.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer 'Regresa el número de registros leído.
            RaiseEvent EstatusChanged(EstadoActual.Buscando)

            Dim Filas As Integer = 0

            Dim Sentencia As String = GetSentenciaSelect(Parámetros:=Parámetros)

            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlReader.Read
                    FillRecordFromDataReader(MySqlReader)
                    ' The snapshot is taken after every row, so it always matches the values
                    ' currently held.
                    Me.InicializaRegistro()
                    Filas += 1
                Loop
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

            Return Filas
        End Function

        ''' <summary>
        ''' Reads the columns named by FindCódigo_Campo1 and FindNombre_Campo1. A DBNull column
        ''' leaves the current value unchanged rather than clearing it.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            If Not IsDBNull(DataReader(FindCódigo_Campo1)) Then Me.Código = DataReader(FindCódigo_Campo1)
            If Not IsDBNull(DataReader(FindNombre_Campo1)) Then Me.Nombre = DataReader(FindNombre_Campo1)
        End Sub

        ''' <summary>
        ''' Inserts the current values and returns the rows affected. After the commit, those values
        ''' become the snapshot that later updates are compared against.
        ''' </summary>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(EstadoActual.Creando)

            Dim Filas As Integer = 0

            Dim Sentencia As String = ""

            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                ' If the insert text is empty, the transaction is rolled back and 0 is returned.
                Sentencia = GetSentenciaInsert()
                If Sentencia <> "" Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    Registro.AddParámetros(MySqlComando, Me)
                    Filas = MySqlComando.ExecuteNonQuery
                    MySqlTransacción.Commit()
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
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
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged("")

            Return Filas
        End Function

        ''' <summary>
        ''' Saves only the fields changed since the last snapshot and returns the rows affected. On
        ''' success it takes a new snapshot, so an immediate second call finds no changes.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(EstadoActual.Modificando)

            Dim Filas As Integer = 0

            Dim Sentencia As String = ""

            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                Sentencia = GetSentenciaUpdate()
                ' With no changes, the transaction is rolled back, 0 is returned and the snapshot
                ' is left as it was.
                If Sentencia <> "" Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' The old values are bound under suffixed names and the new values under bare
                    ' names, matching what UpdateRecords does for each record.
                    Registro.AddParámetros(MySqlComando, Me.RegistroOriginal, EstructuraGlobal.Sufijo_Original)
                    Registro.AddParámetros(MySqlComando, Me)
                    Filas = MySqlComando.ExecuteNonQuery
                    MySqlTransacción.Commit()
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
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
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged("")

            Return Filas
        End Function

        ''' <summary>
        ''' Deletes using parameters built from the current field values, not from RegistroOriginal,
        ''' and returns the rows affected. If the delete text is empty, nothing is opened and 0 is
        ''' returned.
        ''' </summary>
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(EstadoActual.Eliminando)

            Dim Filas As Integer = 0

            Dim Sentencia As String = GetSentenciaDelete()

            If Sentencia <> "" Then
                Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                ' The parameters are bound before the connection opens; only opening the
                ' connection, executing and committing happen inside the Try.
                Registro.AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    Filas = MySqlComando.ExecuteNonQuery
                    ' No snapshot is taken afterwards, so the object keeps its values after the
                    ' row is removed.
                    MySqlTransacción.Commit()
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
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If
            RaiseEvent EstatusChanged("")

            Return Filas
        End Function

    End Class
End Namespace
