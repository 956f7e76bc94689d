' Maps one record with Sucursal, Tipo, Folio, Cadena, UUID, FechaTimbrado, Certificado,
' CertificadoSAT, Sello, SelloSAT and XML fields to a MySQL table and back. Static helpers build
' the SELECT, INSERT and DELETE text from shared constants, and they bind the eleven field values
' as named parameters. For each read or write, the instance methods open their own connection from
' the global connection settings. RegistroOriginal holds a snapshot taken after every successful
' load, insert or update. GetSentenciaUpdate compares the live fields with that snapshot, so only
' changed columns are written. Each operation reports progress through EstatusChanged and ends
' with an empty string when no exception occurs.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Parámetros
Imports ZenriTor.Core.Database.Constantes
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Services.Conversión
Imports ZenriTor.JALRINIX.Registros.Constantes.Campos
Imports ZenriTor.Sistema.Constantes
Imports ZenriTor.JALRINIX.Módulos
Namespace Database.Módulos.Ventas.Documentos.SAT
    Public Class Registro
        Inherits Estructura

#Region " Eventos "

        ''' <summary>
        ''' Raised with a status message when each operation starts or fails, and with an empty
        ''' string when it finishes normally. After a failure no empty status follows, because the
        ''' exception is rethrown.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#End Region

#Region " Propiedades de Compatibilidad "

        ''' <summary>
        ''' Snapshot of the field values as last read from or written to the database. It starts as
        ''' Nothing, so GetSentenciaUpdate needs FillRecord, AddRecord, UpdateRecord or
        ''' InicializaRegistro to have run first.
        ''' </summary>
        Public Property RegistroOriginal As Registro

#End Region

#Region " Constructores "

        ''' <summary>
        ''' Gives all eleven fields an empty or zero value before any binding or comparison.
        ''' RegistroOriginal is left unset here.
        ''' </summary>
        Public Sub New()
            Sucursal = CadenaVacía
            Tipo = CeroINT16
            Folio = CadenaVacía
            Cadena = CadenaVacía
            UUID = CadenaVacía
            FechaTimbrado = CadenaVacía
            Certificado = CadenaVacía
            CertificadoSAT = CadenaVacía
            Sello = CadenaVacía
            SelloSAT = CadenaVacía
            XML = CadenaVacía
        End Sub

#End Region

#Region " Métodos de Compatibilidad "

        ''' <summary>
        ''' Replaces the caller's variable with a new Registro that carries the eleven field values.
        ''' The copy's own RegistroOriginal stays Nothing, so snapshots never chain. Because Destino
        ''' is ByRef, the object the caller held before is not modified.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro With {.Sucursal = Sucursal, .Tipo = Tipo, .Folio = Folio, .Cadena = Cadena, .UUID = UUID, .FechaTimbrado = FechaTimbrado, .Certificado = Certificado, .CertificadoSAT = CertificadoSAT, .Sello = Sello, .SelloSAT = SelloSAT, .XML = XML}
        End Sub

        ''' <summary>
        ''' Passing the RegistroOriginal property ByRef makes Visual Basic write the new copy back
        ''' into the property, which refreshes the snapshot to the current field values.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub

#End Region

#Region " Métodos Estáticos "

        ''' <summary>
        ''' Describes the ten columns shown when searching records: label, column name, alignment
        ''' and format. Tipo is right-aligned with the ENTERO format, and XML is not listed.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {
                New Core.Database.Bases.Columna With {.Texto = CAMPO_Sucursal, .Campo = SAT_COLUMNA_Sucursal, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_Tipo, .Campo = SAT_COLUMNA_Tipo, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.DERECHA, .Formato = ENTERO},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_Folio, .Campo = SAT_COLUMNA_Folio, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_Cadena, .Campo = SAT_COLUMNA_Cadena, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_UUID, .Campo = SAT_COLUMNA_UUID, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_FechaTimbrado, .Campo = SAT_COLUMNA_FechaTimbrado, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_Certificado, .Campo = SAT_COLUMNA_Certificado, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_CertificadoSAT, .Campo = SAT_COLUMNA_CertificadoSAT, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_Sello, .Campo = SAT_COLUMNA_Sello, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía},
                New Core.Database.Bases.Columna With {.Texto = CAMPO_SelloSAT, .Campo = SAT_COLUMNA_SelloSAT, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.IZQUIERDA, .Formato = CadenaVacía}
            }
        End Function

        ''' <summary>
        ''' Binds all eleven fields as named parameters. Sufijo is appended to every name so one
        ''' command can hold two sets. UpdateRecord uses this to bind RegistroOriginal under
        ''' SUFIJO_CLAVE_ORIGINAL beside the current values, which carry no suffix.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_Sucursal & Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_Tipo & Sufijo, .Tipo)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_Folio & Sufijo, .Folio)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_Cadena & Sufijo, .Cadena)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_UUID & Sufijo, .UUID)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_FechaTimbrado & Sufijo, .FechaTimbrado)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_Certificado & Sufijo, .Certificado)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_CertificadoSAT & Sufijo, .CertificadoSAT)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_Sello & Sufijo, .Sello)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_SelloSAT & Sufijo, .SelloSAT)
                MySqlComando.Parameters.AddWithValue(SAT_PARAMETRO_XML & Sufijo, .XML)
            End With
        End Sub

        ''' <summary>
        ''' Joins the SELECT prefix, the field list and the FROM part, then lets the core builder
        ''' apply Parámetros. The default list names the same eleven columns that
        ''' FillRecordFromDataReader reads by name, so a list missing any of them makes the reader
        ''' throw there.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "vsat_suc,vsat_tip,vsat_fol,vsat_cad,vsat_uuid,vsat_fch,vsat_cer,vsat_cer_sat,vsat_sel,vsat_sel_sat,vsat_xml", Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SENTENCIA_SELECT_SAT & ListaCampos & SENTENCIA_FROM_SAT, Parámetros)
        End Function

        ''' <summary>
        ''' Built the same way, but each column gets an alias, so the rows carry names such as
        ''' Sucursal and FechaTimbrado instead of the column names.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "vsat_suc AS Sucursal,vsat_tip AS Tipo,vsat_fol AS Folio,vsat_cad AS Cadena,vsat_uuid AS UUID,vsat_fch AS FechaTimbrado,vsat_cer AS Certificado,vsat_cer_sat AS CertificadoSAT,vsat_sel AS Sello,vsat_sel_sat AS SelloSAT,vsat_xml AS XML", Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SENTENCIA_SELECT_SAT & ListaCamposForFindRecord & SENTENCIA_FROM_SAT, Parámetros)
        End Function

        ''' <summary>
        ''' The field list is fixed inside SENTENCIA_SELECTFORREPORTS_SAT; only the filter comes
        ''' from Parámetros.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(SENTENCIA_SELECTFORREPORTS_SAT, Parámetros)
        End Function

        ''' <summary>
        ''' Insert and delete text are fixed constants, and their parameters come from AddParámetros
        ''' without a suffix.
        ''' </summary>
        Public Shared Function GetSentenciaInsert() As String
            Return SENTENCIA_INSERT_SAT
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return SENTENCIA_DELETE_SAT
        End Function

#End Region

#Region " Métodos "

        ''' <summary>
        ''' Builds an UPDATE that sets only the fields that differ from RegistroOriginal, and
        ''' returns an empty string when none differ, which callers treat as nothing to do. Example:
        ''' if only Folio and UUID changed, the result is SENTENCIA_UPDATE_SAT plus the SETFOLIO and
        ''' SETUUID fragments, with the last character dropped, plus the WHERE fragment.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim SentenciaUpdate As String = CadenaVacía

            ' The combined test guarantees that at least one SET fragment is appended below, so
            ' the trim always removes a character from the last fragment.
            If Sucursal <> RegistroOriginal.Sucursal OrElse Tipo <> RegistroOriginal.Tipo OrElse Folio <> RegistroOriginal.Folio OrElse Cadena <> RegistroOriginal.Cadena OrElse UUID <> RegistroOriginal.UUID OrElse FechaTimbrado <> RegistroOriginal.FechaTimbrado OrElse Certificado <> RegistroOriginal.Certificado OrElse CertificadoSAT <> RegistroOriginal.CertificadoSAT OrElse Sello <> RegistroOriginal.Sello OrElse SelloSAT <> RegistroOriginal.SelloSAT OrElse XML <> RegistroOriginal.XML Then
                SentenciaUpdate = SENTENCIA_UPDATE_SAT

                ' Fragments are appended in a fixed field order, so a given set of changes always
                ' yields the same statement text.
                If Sucursal <> RegistroOriginal.Sucursal Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETSUCURSAL
                If Tipo <> RegistroOriginal.Tipo Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETTIPO
                If Folio <> RegistroOriginal.Folio Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETFOLIO
                If Cadena <> RegistroOriginal.Cadena Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETCADENA
                If UUID <> RegistroOriginal.UUID Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETUUID
                If FechaTimbrado <> RegistroOriginal.FechaTimbrado Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETFECHATIMBRADO
                If Certificado <> RegistroOriginal.Certificado Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETCERTIFICADO
                If CertificadoSAT <> RegistroOriginal.CertificadoSAT Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETCERTIFICADOSAT
                If Sello <> RegistroOriginal.Sello Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETSELLO
                If SelloSAT <> RegistroOriginal.SelloSAT Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETSELLOSAT
                If XML <> RegistroOriginal.XML Then SentenciaUpdate &= SENTENCIA_UPDATE_SAT_SETXML

                ' Drops the trailing character left by the last appended SET fragment before the
                ' WHERE part is added.
                SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)
                SentenciaUpdate &= SENTENCIA_UPDATE_SAT_WHERE
            End If

            Return SentenciaUpdate
        End Function

        ''' <summary>
        ''' Loads the rows matching Parámetros into this instance, using the inherited ListaCampos.
        ''' Each row overwrites the fields and refreshes the snapshot, so with several matches the
        ''' instance holds the last one. Returns the number of rows read; zero leaves the fields and
        ''' snapshot unchanged.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_LLENANDO_REGISTRO)

            Dim RegistrosLeídos As Integer = ENTERO_CERO

            Dim SentenciaSQL As String = GetSentenciaSelect(ListaCampos, Parámetros)
            ' Every call opens its own connection from the global connection settings and disposes
            ' it at the end.
            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión)

            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try
                '  Abrimos la conexión.
                MySqlConexión.Open()

                ' Ejecutando la Sentencia SQL obtenemos los datos.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' The reader was opened with CloseConnection, so closing it in Finally also closes
                ' the connection before it is disposed.
                While MySqlDataReader.Read()
                    ' Asignación de Datos a la Instancia del Objeto.
                    FillRecordFromDataReader(MySqlDataReader)
                    ' A snapshot is taken after each row, so the next GetSentenciaUpdate compares
                    ' against what was just read.
                    InicializaRegistro()

                    '  Incrementamos los Datos Leídos.
                    RegistrosLeídos += ENTERO_UNO
                End While
            Catch Excepción As MySqlException
                ' The status reports the failure, then the exception is rethrown; the second
                ' handler does the same for any other exception type.
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR_FILLRECORD)
                Throw Excepción
            Catch Excepción As Exception
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR_FILLRECORD)
                Throw Excepción
            Finally
                '  Cerramos DataReader.
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                '  Liberamos el Comando.
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(CadenaVacía)
            Return RegistrosLeídos
        End Function

        ''' <summary>
        ''' Copies each non-null column into the matching field. A DBNull column leaves the previous
        ''' value: the constructor default on a fresh instance, or the earlier row's value inside
        ''' FillRecord. Columns are looked up by their SAT_COLUMNA names and converted implicitly to
        ''' each field's type.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_Sucursal)) Then Sucursal = DataReader.Item(SAT_COLUMNA_Sucursal)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_Tipo)) Then Tipo = DataReader.Item(SAT_COLUMNA_Tipo)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_Folio)) Then Folio = DataReader.Item(SAT_COLUMNA_Folio)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_Cadena)) Then Cadena = DataReader.Item(SAT_COLUMNA_Cadena)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_UUID)) Then UUID = DataReader.Item(SAT_COLUMNA_UUID)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_FechaTimbrado)) Then FechaTimbrado = DataReader.Item(SAT_COLUMNA_FechaTimbrado)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_Certificado)) Then Certificado = DataReader.Item(SAT_COLUMNA_Certificado)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_CertificadoSAT)) Then CertificadoSAT = DataReader.Item(SAT_COLUMNA_CertificadoSAT)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_Sello)) Then Sello = DataReader.Item(SAT_COLUMNA_Sello)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_SelloSAT)) Then SelloSAT = DataReader.Item(SAT_COLUMNA_SelloSAT)
            If Not IsDBNull(DataReader.Item(SAT_COLUMNA_XML)) Then XML = DataReader.Item(SAT_COLUMNA_XML)
        End Sub

        ''' <summary>
        ''' Inserts the current field values inside a transaction and returns the affected row
        ''' count. After the commit the snapshot is refreshed, so an immediate GetSentenciaUpdate
        ''' returns an empty string.
        ''' </summary>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_AGREGANDO_REGISTRO)

            Dim RegistrosInsertados As Integer = ENTERO_CERO

            Dim SentenciaSQL As String = CadenaVacía
            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            ' The command text starts empty and is set once the statement is known.
            Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)

            Try
                '  Abrimos la conexión.
                MySqlConexión.Open()
                '  Iniciamos la transacción.
                MySqlTransacción = MySqlConexión.BeginTransaction()
                '  Insertamos el Registro.
                SentenciaSQL = GetSentenciaInsert()
                ' An empty insert text rolls back and returns zero without touching the snapshot.
                If SentenciaSQL <> CadenaVacía Then
                    MySqlComando.CommandText = SentenciaSQL
                    ' Clearing first keeps parameter names unique, since AddParámetros adds
                    ' parameters rather than replacing them.
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me)
                    RegistrosInsertados = MySqlComando.ExecuteNonQuery()
                    '  Si no hubieron errores, hacemos Commit de la Transacción.
                    MySqlTransacción.Commit()
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch Excepción As MySqlException
                ' The transaction is still Nothing if Open or BeginTransaction failed, so the
                ' rollback runs only once one has begun.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR_FILLRECORD)
                Throw Excepción
            Catch Excepción As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR_FILLRECORD)
                Throw Excepción
            Finally
                '  Liberamos el Comando.
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                '  Liberamos la Transacción.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                '  Liberamos la Conexión.
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(CadenaVacía)
            Return RegistrosInsertados
        End Function

        ''' <summary>
        ''' Writes only the changed fields and returns the affected row count. When
        ''' GetSentenciaUpdate finds no difference, it returns zero, rolls the transaction back and
        ''' keeps the snapshot as it was.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ACTUALIZANDO_REGISTRO)

            Dim RegistrosActualizados As Integer = ENTERO_CERO

            Dim SentenciaSQL As String = CadenaVacía
            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)

            Try
                ' Abrimos la conexión.
                MySqlConexión.Open()
                '  Iniciamos la transacción.
                MySqlTransacción = MySqlConexión.BeginTransaction()
                '  Actualizamos.
                SentenciaSQL = GetSentenciaUpdate()
                If SentenciaSQL <> CadenaVacía Then
                    MySqlComando.CommandText = SentenciaSQL
                    MySqlComando.Parameters.Clear()
                    ' Original values are bound with SUFIJO_CLAVE_ORIGINAL and current ones
                    ' without a suffix, so the update text can name both the stored row's values
                    ' and the new ones. Both sets are bound even for fields that did not change.
                    AddParámetros(MySqlComando, RegistroOriginal, SUFIJO_CLAVE_ORIGINAL)
                    AddParámetros(MySqlComando, Me)
                    RegistrosActualizados = MySqlComando.ExecuteNonQuery()
                    '  Si no hubieron errores, hacemos Commit de la Transacción.
                    MySqlTransacción.Commit()
                    ' Refreshing after the commit makes the written values the baseline for later
                    ' updates.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch Excepción As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR_FILLRECORD)
                Throw Excepción
            Catch Excepción As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR_FILLRECORD)
                Throw Excepción
            Finally
                '  Liberamos el Comando.
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                '  Liberamos la Transacción.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                '  Liberamos la Conexión.
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(CadenaVacía)
            Return RegistrosActualizados
        End Function

        ''' <summary>
        ''' Deletes using the current field values, bound without a suffix, not RegistroOriginal's.
        ''' Returns the affected row count, or zero without opening a connection when the delete
        ''' text is empty. The snapshot is not refreshed afterwards.
        ''' </summary>
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ELIMINANDO_REGISTRO)

            Dim RegistrosEliminados As Integer = ENTERO_CERO

            Dim SentenciaSQL As String = GetSentenciaDelete()
            If SentenciaSQL <> CadenaVacía Then
                Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                ' Parameters are bound before the connection opens; only Open, BeginTransaction,
                ' the execution and the commit sit inside the Try.
                AddParámetros(MySqlComando, Me)
                Try
                    '  Abrimos la conexión.
                    MySqlConexión.Open()
                    '  Iniciamos la transacción.
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    '  Eliminamos.
                    RegistrosEliminados = MySqlComando.ExecuteNonQuery()
                    '  Si no hubieron errores, hacemos Commit de la Transacción.
                    MySqlTransacción.Commit()
                Catch Excepción As MySqlException
                    ' Same rollback-and-rethrow handling as AddRecord and UpdateRecord.
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR_FILLRECORD)
                    Throw Excepción
                Catch Excepción As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(MENSAJE_ESTATUS_ERROR_FILLRECORD)
                    Throw Excepción
                Finally
                    '  Liberamos el Comando.
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    '  Liberamos la Transacción.
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                    '  Liberamos la Conexión.
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            ' Raised whether or not the delete ran, clearing the status.
            RaiseEvent EstatusChanged(CadenaVacía)
            Return RegistrosEliminados
        End Function

#End Region

    End Class

End Namespace
