Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Sat.RégimenFiscal
''' <summary>
''' A list of Registro. Its bulk updates and deletes each open their own connection and run every
''' record inside one transaction. Its EstatusChanged is separate from the one on Registro, so
''' subscribers to a record hear nothing from these calls.
''' </summary>
Public Class Colección
    Inherits List(Of Registro)

    ''' <summary>
    ''' Raised with a progress message when an operation starts, with MENSAJE_ESTATUS_ERROR before
    ''' an exception is rethrown, and with an empty string when the operation ends normally.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)

    '*************************************************************************************
    '** NOMBRE: FillRecords
    '** DESCRIPCION: Llena la colección de registros.
    '*************************************************************************************
    '** PARAMETROS:
    '** 1) Parámetros WHERE 
    '*************************************************************************************
    '** REGRESA: Total de registros 
    '*************************************************************************************
    Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
        Dim intTotalRegistros As Integer
        Dim strSQL As String

        RaiseEvent EstatusChanged(MENSAJE_ESTATUS_EXTRAYENDO_DATOS)

        intTotalRegistros = 0

        ' Cleared before the query runs. On failure the collection is left empty or holding only
        ' the rows read before the error, never the previous result.
        Clear()

        ' The select uses the plain column names because FillRecordFromDataReader reads srfi_cod
        ' and srfi_nom by name. A list with aliases, such as ListaCamposForFindRecord, would make
        ' that read fail.
        strSQL = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)

        Dim mySQLConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySqlCommand = New MySqlCommand(strSQL, mySQLConexión)
        Dim MySqlDataReader As MySqlDataReader = Nothing

        Try

            'Abre la conexión con el servidor MySQL.
            mySQLConexión.Open()

            ' With CloseConnection, closing the reader in Finally also closes the connection. The
            ' Finally block disposes the connection too, for when no reader was created.
            MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Do While MySqlDataReader.Read()
                ' Each row gets a new Registro plus a snapshot of its loaded values, so a later
                ' UpdateRecords sends only the fields changed after loading.
                Dim objRegistro As Registro = New Registro

                'Llena el registro con valores del DataReader.
                objRegistro.FillRecordFromDataReader(MySqlDataReader)

                'Inicializa el registro.
                objRegistro.InicializaRegistro()

                'Agrega el registro a la colección.
                Add(objRegistro)
            Loop 'Do While MySqlDataReader.Read()

            ' Count equals the rows read because the collection was cleared at the start.
            intTotalRegistros = Count

        Catch MySQLExcepcion As MySqlException
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw MySQLExcepcion
        Catch Excepción As Exception
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw Excepción
        Finally
            If MySqlDataReader IsNot Nothing Then
                MySqlDataReader.Close()
            End If

            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If mySQLConexión IsNot Nothing Then mySQLConexión.Dispose()
        End Try

        ' The empty status tells listeners the operation finished. It is not raised when an
        ' exception escapes, so the error message stays as the last status.
        RaiseEvent EstatusChanged(String.Empty)

        Return intTotalRegistros

    End Function
    '*************************************************************************************
    '** NAME: FillRecordsForFindRecord
    '** DESCRIPTION: Fill records for find record.
    '*************************************************************************************
    '** PARAMETERS:
    '** 1) WHERE parameters. 
    '*************************************************************************************
    '** RETURNS: Resultado dataset. 
    '*************************************************************************************
    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable
        Dim dtResultado As DataTable
        Dim strSQL As String

        RaiseEvent EstatusChanged(MENSAJE_ESTATUS_EXTRAYENDO_DATOS)

        dtResultado = New DataTable

        'Extrae los datos de la base de datos.

        strSQL = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForFindRecord, Parámetros)

        Dim mySQLConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySqlCommand = New MySqlCommand(strSQL, mySQLConexión)
        Dim MySqlDataReader As MySqlDataReader = Nothing

        Try

            'Abre la conexión con el servidor MySQL.
            mySQLConexión.Open()

            MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            ' Load consumes every row. The columns carry the aliases Código and Nombre from
            ' ListaCamposForFindRecord. With no match, an empty table is returned.
            dtResultado.Load(MySqlDataReader)

        Catch MySQLExcepcion As MySqlException
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw MySQLExcepcion
        Catch Excepción As Exception
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw Excepción
        Finally
            If MySqlDataReader IsNot Nothing Then
                MySqlDataReader.Close()
            End If

            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If mySQLConexión IsNot Nothing Then mySQLConexión.Dispose()
        End Try

        'Lista para usarse.
        RaiseEvent EstatusChanged(String.Empty)

        Return dtResultado

    End Function
    '*************************************************************************************
    '** NOMBRE: UpdateRecords
    '** DESCRIPCION: Actualiza una colección de registros a la base de datos.
    '*************************************************************************************
    '** REGRESA: Total de registros actualizados. 
    '*************************************************************************************
    Public Function UpdateRecords() As Integer
        Dim intTotalRegistrosInsertados As Integer
        Dim strSQL As String

        RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ACTUALIZANDO_DATOS)

        intTotalRegistrosInsertados = 0

        strSQL = String.Empty

        ' On an empty collection no connection is opened and 0 is returned, but the start and
        ' clearing status events are still raised.
        If Count > 0 Then

            Dim mySQLConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing

            Try

                'Abre la conexión con el servidor MySQL.
                mySQLConexión.Open()

                'Inicia la transacción.
                MySqlTransacción = mySQLConexión.BeginTransaction()

                MySqlComando = New MySqlCommand(strSQL, mySQLConexión, MySqlTransacción)

                ' All records share one transaction. Any failure rolls back every update already
                ' sent in this loop, so the table changes for all of them or for none.
                For Each objRegistro As Registro In Me

                    strSQL = objRegistro.GetSentenciaUpdate

                    ' A record whose fields match its snapshot yields an empty statement and is
                    ' skipped, so it adds nothing to the returned count.
                    If strSQL <> String.Empty Then

                        'Recrea el comando SQL.
                        MySqlComando.Parameters.Clear()
                        ' Original values go in under names ending in Sufijo_Original and current
                        ' values under the plain names, so both sets live on one command without a
                        ' name clash. Parameters are cleared first because each record adds the
                        ' same names again.
                        Registro.AddParámetros(MySqlComando, objRegistro.RegistroOriginal, EstructuraGlobal.Sufijo_Original)
                        Registro.AddParámetros(MySqlComando, objRegistro)
                        MySqlComando.CommandText = strSQL

                        ' The total is the sum of rows each UPDATE reports as affected, not the
                        ' number of records in the collection.
                        intTotalRegistrosInsertados += MySqlComando.ExecuteNonQuery()

                    End If 'If strSQL <> String.Empty Then

                Next

                'Commit
                MySqlTransacción.Commit()

                'Refresh
                For Each objRegistro As Registro In Me
                    ' Snapshots are refreshed only after the commit succeeds. After a rollback
                    ' each record keeps its old snapshot, so a retry sends the same changes again.
                    objRegistro.InicializaRegistro()
                Next

            Catch MySqlExcepcion As MySqlException

                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw MySqlExcepcion
            Catch Excepción As Exception

                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw Excepción
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If mySQLConexión IsNot Nothing Then
                    mySQLConexión.Dispose()
                End If
            End Try

        End If 'If Count > 0 Then

        'Lista para usarse.
        RaiseEvent EstatusChanged(String.Empty)

        Return intTotalRegistrosInsertados

    End Function
    '*************************************************************************************
    '** NOMBRE: DeleteRecords
    '** DESCRIPCION: Borra una colección de registros.
    '*************************************************************************************
    '** REGRESA: Total de registros borrados. 
    '*************************************************************************************
    Public Function DeleteRecords() As Integer
        Dim intTotalRegistrosBorrados As Integer
        Dim strSQL As String

        RaiseEvent EstatusChanged(MENSAJE_ESTATUS_BORRANDO_DATOS)

        intTotalRegistrosBorrados = 0

        strSQL = String.Empty

        If Count > 0 Then

            Dim mySQLConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing

            Try

                'Abre la conexión con el servidor MySQL.
                mySQLConexión.Open()

                'Inicia la transacción.
                MySqlTransacción = mySQLConexión.BeginTransaction()

                MySqlComando = New MySqlCommand(strSQL, mySQLConexión, MySqlTransacción)

                ' One transaction covers every record, so either all deletes are kept or none.
                For Each objRegistro As Registro In Me

                    strSQL = Registro.GetSentenciaDelete()

                    If strSQL <> String.Empty Then


                        'Recrea el comando SQL.
                        MySqlComando.Parameters.Clear()
                        ' The DELETE matches on the current Código of each record, not on the
                        ' value kept in RegistroOriginal.
                        Registro.AddParámetros(MySqlComando, objRegistro)
                        MySqlComando.CommandText = strSQL

                        intTotalRegistrosBorrados += MySqlComando.ExecuteNonQuery()

                    End If 'If strSQL <> String.Empty Then

                Next

                'Commit
                MySqlTransacción.Commit()
                ' The collection is emptied only after the commit. On failure it still holds every
                ' record, so the call can be repeated as is.
                Clear()

            Catch MySqlExcepcion As MySqlException

                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw MySqlExcepcion
            Catch Excepción As Exception

                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw Excepción
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If mySQLConexión IsNot Nothing Then
                    mySQLConexión.Dispose()
                End If
            End Try

        End If 'If Count > 0 Then

        'Lista para usarse.
        RaiseEvent EstatusChanged(String.Empty)

        Return intTotalRegistrosBorrados

    End Function

End Class
''' <summary>
''' Holds the table name, the column lists and the two fields Registro works with. The constants are
''' inherited, so Registro uses them unqualified. The lists with [Alias] carry that literal token
''' where a table alias goes.
''' </summary>
Public Class Estructura

    'Tabla en la base de datos.
    Public Const TableName = "satregfis"
    'Lista de campos.
    Public Const ListaCampos = "srfi_cod,srfi_nom"
    'Lista de campos para búsqueda.
    Public Const ListaCamposForFindRecord = "srfi_cod AS Código,srfi_nom AS Nombre"
    'Lista de campos para reportes.
    Public Const ListaCamposForReports = "srfi_cod AS SATRégimenFiscal_Código,srfi_nom AS SATRégimenFiscal_Nombre"
    'Lista de campos con alias.
    Public Const ListaCamposWithAlias = "[Alias].srfi_cod,[Alias].srfi_nom"
    'Lista de campos para búsqueda de registro.
    Public Const ListaCamposForFindRecordWithAlias = "[Alias].srfi_cod AS [Alias]_Código,[Alias].srfi_nom AS [Alias]_Nombre"
    'Lista de campos para reportes.
    Public Const ListaCamposForReportsWithAlias = "[Alias].srfi_cod AS [Alias]_SATRégimenFiscal_Código,[Alias].srfi_nom AS [Alias]_SATRégimenFiscal_Nombre"

    Public Property Código As String
    Public Property Nombre As String

End Class

''' <summary>
''' One row of satregfis. Every statement here identifies a row by srfi_cod alone, and
''' RegistroOriginal is the snapshot against which changes are detected.
''' </summary>
Public Class Registro
    Inherits Estructura

    Public Event EstatusChanged(ByVal Estatus As String)

    'Para saber si el registro ha sido actualizado.
    'Que contiene los valores originales del Registro.
    Public Property RegistroOriginal As Registro

    ''' <summary>
    ''' Fields start as empty strings, so comparisons in GetSentenciaUpdate and parameter values
    ''' never meet Nothing, and a NULL column skipped by FillRecordFromDataReader reads as empty.
    ''' </summary>
    Public Sub New()

        Código = String.Empty
        Nombre = String.Empty

    End Sub
    '*************************************************************************************
    '** NOMBRE: Clonar
    '** DESCRIPCION: Clona un objeto
    '*************************************************************************************
    '** ENTRADA: Objeto a clonar. 
    '*************************************************************************************
    '** SALIDA: Objeto clonado. 
    '*************************************************************************************
    Public Sub Clonar(ByRef Destino As Registro)

        ' ByRef lets the caller's variable be replaced by a new instance, so the snapshot never
        ' shares an object with this record and later edits do not reach it. Only Código and
        ' Nombre are copied; the copy's own RegistroOriginal stays Nothing.
        Destino = New Registro

        With Destino
            .Código = Código
            .Nombre = Nombre
        End With

    End Sub
    '*************************************************************************************
    '** NOMBRE: InicializaRegistro
    '** DESCRIPCION: Inicializa un objeto
    '*************************************************************************************
    Public Sub InicializaRegistro()
        'Actualiza los datos originales.
        Clonar(RegistroOriginal)
    End Sub
    '*************************************************************************************
    '** NOMBRE: GetColumnasForFindRecord
    '** DESCRIPCION: Regresa las columnas para mostrar en la
    '**              ventana buscar.
    '*************************************************************************************
    Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)

        Return New List(Of Columna) From {New Columna With {.Texto = STATUS_COLUMNA_CODIGO,
                                                            .Campo = "srfi_cod",
                                                            .Alineación = AlineaciónColumnaEnum.Izquierda,
                                                            .Formato = String.Empty},
                                          New Columna With {.Texto = STATUS_COLUMNA_NOMBRE,
                                                            .Campo = "srfi_nom",
                                                            .Alineación = AlineaciónColumnaEnum.Izquierda,
                                                            .Formato = String.Empty}}

    End Function
    '*************************************************************************************
    '** NOMBRE: AddParámetros
    '** DESCRIPCION: Agrega parámetros a un comando SQL.
    '*************************************************************************************
    '** ENTRADA: Comando SQL. 
    '*************************************************************************************
    '** A) Comando My SQL 
    '** B) Objeto 
    '*************************************************************************************
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand,
                                    ByVal Objeto As Registro,
                                    Optional ByVal Sufijo As String = "")

        With Objeto
            ' Names are PARÁMETRO, then the column name, then Sufijo. With the default empty
            ' suffix they match the placeholders in GetSentenciaInsert, GetSentenciaDelete and
            ' GetSentenciaUpdate.
            MySqlComando.Parameters.AddWithValue(PARÁMETRO + "srfi_cod" + Sufijo, .Código)
            MySqlComando.Parameters.AddWithValue(PARÁMETRO + "srfi_nom" + Sufijo, .Nombre)
        End With

    End Sub
    '*************************************************************************************
    '** NOMBRE: GetSentenciaSelect
    '** DESCRIPCION: Regresa la sentencia SQL para seleccionar registros.
    '*************************************************************************************
    '** ENTRADA: Lista de campos a seleccionar. 
    '*************************************************************************************
    '** A) Cadena. 
    '** B) Objeto Parámetros. Default es Nothing 
    '*************************************************************************************
    '** SALIDA: Sentencia SELECT. 
    '*************************************************************************************
    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos,
                                               Optional ByVal Parámetros As Parámetros = Nothing) As String

        Return Funciones.GetSentenciaSelect([SELECT] +
                                             ListaCampos +
                                             FROM + Estructura.TableName + " " + TABLE_ALIAS,
                                             Parámetros,
                                             ServidoresEnum.MySql,
                                             True)

    End Function
    '*************************************************************************************
    '** NOMBRE: GetSentenciaSelectForFindRecord
    '** DESCRIPCION: Regresa la sentencia SQL para buscar registro.
    '*************************************************************************************
    '** ENTRADA: Lista de campos a seleccionar y objeto Parámetros. 
    '*************************************************************************************
    '** A) Cadena. 
    '** B) Objeto Parámetros. 
    '*************************************************************************************
    '** SALIDA: Sentencia SELECT. 
    '*************************************************************************************
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord,
                                                          Optional ByVal Parámetros As Parámetros = Nothing) As String

        Return Funciones.GetSentenciaSelect([SELECT] +
                                             ListaCamposForFindRecord +
                                             FROM + Estructura.TableName + " " + TABLE_ALIAS,
                                             Parámetros,
                                             ServidoresEnum.MySql,
                                             True)

    End Function
    '*************************************************************************************
    '** NOMBRE: GetSentenciaSelectForReports
    '** DESCRIPCION: Regresa la sentencia SQL para reportes.
    '*************************************************************************************
    '** ENTRADA: Objeto Parámetros. 
    '*************************************************************************************
    '** A) Objeto Parámetros. 
    '*************************************************************************************
    '** SALIDA: Sentencia SELECT. 
    '*************************************************************************************
    Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String

        Return Funciones.GetSentenciaSelect([SELECT] +
                                             ListaCamposForReports +
                                             FROM + Estructura.TableName + " " + TABLE_ALIAS,
                                             Parámetros,
                                             ServidoresEnum.MySql,
                                             True)

    End Function
    '*************************************************************************************
    '** NOMBRE: GetSentenciaInsert
    '** DESCRIPCION: Regresa la sentencia SQL para insertar un registro.
    '*************************************************************************************
    '** SALIDA: Sentencia SQL. 
    '*************************************************************************************
    Public Shared Function GetSentenciaInsert() As String

        ' Column and placeholder names must stay in step with AddParámetros called without a
        ' suffix.
        Return INSERT_INTO +
                Estructura.TableName +
                "(srfi_cod," +
                "srfi_nom" +
                ")" +
                VALUES +
                "(" + PARÁMETRO + "srfi_cod," +
                PARÁMETRO + "srfi_nom" +
                ");"

    End Function
    '*************************************************************************************
    '** NOMBRE: GetSentenciaDelete
    '** DESCRIPCION: Regresa una sentencia SQL para borrar un Registro.
    '*************************************************************************************
    '** SALIDA: Sentencia SQL. 
    '*************************************************************************************
    Public Shared Function GetSentenciaDelete() As String

        ' Removes at most the rows whose srfi_cod equals the parameter. The statement is never
        ' empty.
        Return DELETE + FROM + Estructura.TableName +
                CONDICION_WHERE + "srfi_cod" + IGUAL + PARÁMETRO + "srfi_cod;"

    End Function
    '*************************************************************************************
    '** NOMBRE: GetSentenciaUpdate
    '** DESCRIPCION: Regresa una sentencia SQL para actualizar un registro.
    '*************************************************************************************
    '** SALIDA: Sentencia SQL. 
    '*************************************************************************************
    Public Function GetSentenciaUpdate() As String

        Dim strSelect As String = String.Empty

        ' RegistroOriginal must be set before this runs, by InicializaRegistro, FillRecord or
        ' FillRecords. On a Registro fresh from New it is Nothing and this comparison throws. When
        ' neither field differs from the snapshot, the empty string is returned and callers send
        ' nothing.
        If Código <> RegistroOriginal.Código OrElse
            Nombre <> RegistroOriginal.Nombre Then

            strSelect = UPDATE + Estructura.TableName +
            [SET]

            If Código <> RegistroOriginal.Código Then
                strSelect = strSelect + "srfi_cod" +
                                   IGUAL + PARÁMETRO + "srfi_cod,"
            End If

            If Nombre <> RegistroOriginal.Nombre Then
                strSelect = strSelect + "srfi_nom" +
                                   IGUAL + PARÁMETRO + "srfi_nom,"
            End If

            ' Drops the comma left by the last assignment. The outer condition guarantees at least
            ' one assignment was appended, so only a comma is ever cut. With only Nombre changed,
            ' the SET part holds the single srfi_nom assignment.
            strSelect = strSelect.Substring(0, strSelect.Length - 1)

            ' The key is matched through the srfi_cod parameter suffixed with Sufijo_Original,
            ' which AddParámetros fills from the original values.
            strSelect = strSelect +
                                CONDICION_WHERE + "srfi_cod" + IGUAL + PARÁMETRO + "srfi_cod" + EstructuraGlobal.Sufijo_Original + ";"

        End If

        Return strSelect

    End Function
    '*************************************************************************************
    '** NOMBRE: FillRecord
    '** DESCRIPCION: Llena el Registro de la base de datos.
    '*************************************************************************************
    '** ENTRADA: Parámetros. 
    '*************************************************************************************
    '** A) Objeto Parámetros. 
    '*************************************************************************************
    '** SALIDA: Total de registros encontrados. 
    '*************************************************************************************
    Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
        Dim intTotalRegistros As Integer
        Dim strSQL As String

        RaiseEvent EstatusChanged(MENSAJE_ESTATUS_EXTRAYENDO_DATOS)

        intTotalRegistros = 0

        strSQL = GetSentenciaSelect(ListaCampos, Parámetros)

        Dim mySQLConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySqlCommand = New MySqlCommand(strSQL, mySQLConexión)
        Dim MySqlDataReader As MySqlDataReader = Nothing

        Try

            'Abre la conexión con el servidor MySQL.
            mySQLConexión.Open()

            MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            ' Every matching row overwrites this same object, so it ends holding the last row read
            ' while the return value counts all rows read. With no rows it returns 0 and the
            ' fields keep their prior values.
            Do While MySqlDataReader.Read()

                'Llena el registro con valores del DataReader.
                FillRecordFromDataReader(MySqlDataReader)

                'Inicializa el registro.
                InicializaRegistro()

                intTotalRegistros += 1
            Loop 'Do While MySqlDataReader.Read()

        Catch MySQLExcepcion As MySqlException
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw MySQLExcepcion
        Catch Excepción As Exception
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw Excepción
        Finally
            If MySqlDataReader IsNot Nothing Then
                MySqlDataReader.Close()
            End If

            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If mySQLConexión IsNot Nothing Then mySQLConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(String.Empty)

        Return intTotalRegistros

    End Function
    '*************************************************************************************
    '** NOMBRE: FillRecordFromDataReader
    '** DESCRIPCION: Llena el Registro con la información de las
    '**              columnas de la fila actual del DataReader pasado.
    '*************************************************************************************
    '** ENTRADA: Objeto My SQL Data Reader. 
    '*************************************************************************************
    '** A) Data Reader. 
    '*************************************************************************************
    Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)

        ' A NULL column leaves the field as it was instead of resetting it. In FillRecord that can
        ' keep a value from an earlier row or from before the call.
        If Not IsDBNull(DataReader("srfi_cod")) Then
            Código = DataReader("srfi_cod")
        End If

        If Not IsDBNull(DataReader("srfi_nom")) Then
            Nombre = DataReader("srfi_nom")
        End If

    End Sub
    '*************************************************************************************
    '** NOMBRE: AddRecord
    '** DESCRIPCION: Agrega un Registro a la base de datos.
    '*************************************************************************************
    '** REGRESA: Total de registros insertados. 
    '*************************************************************************************
    Public Function AddRecord() As Integer
        Dim intTotalRegistrosInsertados As Integer
        Dim strSQL As String

        RaiseEvent EstatusChanged(MENSAJE_ESTATUS_INSERTANDO_DATOS)

        intTotalRegistrosInsertados = 0

        strSQL = String.Empty

        Dim mySQLConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As MySqlCommand = New MySqlCommand(strSQL, mySQLConexión, MySqlTransacción)
        Try

            'Abre la conexión con el servidor MySQL.
            mySQLConexión.Open()

            'Inicia la transacción.
            MySqlTransacción = mySQLConexión.BeginTransaction()

            strSQL = GetSentenciaInsert()

            If strSQL <> String.Empty Then
                MySqlComando.CommandText = strSQL

                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)

                intTotalRegistrosInsertados = MySqlComando.ExecuteNonQuery()

                'Commit
                MySqlTransacción.Commit()
                ' The snapshot is taken only after the commit, so a later UpdateRecord compares
                ' against what was stored.
                InicializaRegistro()
            Else
                'Rollback
                MySqlTransacción.Rollback()

            End If 'If strSQL <> String.Empty Then

        Catch MySQLExcepcion As MySqlException

            If MySqlTransacción IsNot Nothing Then
                'Rollback
                MySqlTransacción.Rollback()
            End If

            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw MySQLExcepcion
        Catch Excepción As Exception

            If MySqlTransacción IsNot Nothing Then
                'Rollback
                MySqlTransacción.Rollback()
            End If

            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw Excepción
        Finally
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Dispose()
            End If
            If mySQLConexión IsNot Nothing Then
                mySQLConexión.Dispose()
            End If
        End Try

        RaiseEvent EstatusChanged(String.Empty)

        Return intTotalRegistrosInsertados

    End Function
    '*************************************************************************************
    '** NOMBRE: UpdateRecord
    '** DESCRIPCION: Actualiza un Registro a la base de datos.
    '*************************************************************************************
    '** REGRESA: Total de registros actualizados. 
    '*************************************************************************************
    Public Function UpdateRecord() As Integer
        Dim intTotalRegistrosInsertados As Integer
        Dim strSQL As String

        RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ACTUALIZANDO_DATOS)

        intTotalRegistrosInsertados = 0

        strSQL = String.Empty

        Dim mySQLConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As MySqlCommand = New MySqlCommand(strSQL, mySQLConexión, MySqlTransacción)
        Try

            'Abre la conexión con el servidor MySQL.
            mySQLConexión.Open()

            'Inicia la transacción.
            MySqlTransacción = mySQLConexión.BeginTransaction()

            strSQL = GetSentenciaUpdate()

            ' When nothing changed, no statement is sent, the empty transaction is rolled back and
            ' 0 is returned.
            If strSQL <> String.Empty Then
                MySqlComando.CommandText = strSQL

                MySqlComando.Parameters.Clear()
                ' Same layout as UpdateRecords: original values under names ending in
                ' Sufijo_Original, current values under plain names.
                AddParámetros(MySqlComando, RegistroOriginal, EstructuraGlobal.Sufijo_Original)
                AddParámetros(MySqlComando, Me)

                intTotalRegistrosInsertados = MySqlComando.ExecuteNonQuery()

                'Commit
                MySqlTransacción.Commit()
                ' The snapshot is refreshed only on commit. After a failure, RegistroOriginal
                ' still holds the earlier values and the pending changes remain detectable.
                InicializaRegistro()
            Else
                'Rollback
                MySqlTransacción.Rollback()

            End If 'If strSQL <> String.Empty Then

        Catch MySQLExcepcion As MySqlException

            If MySqlTransacción IsNot Nothing Then
                'Rollback
                MySqlTransacción.Rollback()
            End If

            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw MySQLExcepcion
        Catch Excepción As Exception

            If MySqlTransacción IsNot Nothing Then
                'Rollback
                MySqlTransacción.Rollback()
            End If

            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
            Throw Excepción
        Finally
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Dispose()
            End If
            If mySQLConexión IsNot Nothing Then
                mySQLConexión.Dispose()
            End If
        End Try


        RaiseEvent EstatusChanged(String.Empty)

        Return intTotalRegistrosInsertados

    End Function
    '*************************************************************************************
    '** NOMBRE: DeleteRecord
    '** DESCRIPCION: Borra un Registro de la base de datos.
    '*************************************************************************************
    '** REGRESA: Total de registros borrados. 
    '*************************************************************************************
    Public Function DeleteRecord() As Integer
        Dim intTotalRegistrosBorrados As Integer
        Dim strSQL As String

        RaiseEvent EstatusChanged(MENSAJE_ESTATUS_BORRANDO_DATOS)

        intTotalRegistrosBorrados = 0

        strSQL = GetSentenciaDelete()

        If strSQL <> String.Empty Then

            Dim mySQLConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = New MySqlCommand(strSQL, mySQLConexión, MySqlTransacción)

            ' Parameters are bound from the current Código before the connection opens. The object
            ' itself is not cleared after deleting.
            MySqlComando.Parameters.Clear()
            AddParámetros(MySqlComando, Me)

            Try

                'Abre la conexión con el servidor MySQL.
                mySQLConexión.Open()

                'Inicia la transacción.
                MySqlTransacción = mySQLConexión.BeginTransaction()

                ' Returns 0, not an error, when no row has that code.
                intTotalRegistrosBorrados = MySqlComando.ExecuteNonQuery()

                'Commit
                MySqlTransacción.Commit()

            Catch MySqlExcepcion As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    'Rollback
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw MySqlExcepcion
            Catch Excepción As Exception
                If MySqlTransacción IsNot Nothing Then
                    'Rollback
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR)
                Throw Excepción
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If mySQLConexión IsNot Nothing Then
                    mySQLConexión.Dispose()
                End If
            End Try

        End If 'If strSQL <> String.Empty Then

        RaiseEvent EstatusChanged(String.Empty)

        Return intTotalRegistrosBorrados

    End Function

End Class
End Namespace
