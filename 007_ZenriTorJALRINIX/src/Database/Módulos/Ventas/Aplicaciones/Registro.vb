' Holds one Aplicaciones record of the Ventas module and moves it between a MySQL table and the
' program, keeping a snapshot of the values last read or written. FillRecord reads rows through
' FillRecordFromDataReader, and InicializaRegistro then copies the fields into RegistroOriginal.
' AddRecord and UpdateRecord refresh that snapshot after a committed write. GetSentenciaUpdate
' compares the current fields with RegistroOriginal so that only changed columns are set, and
' UpdateRecord binds the old values under a suffix and the new values without one. Each data
' method opens its own connection, raises EstatusChanged with a progress text, an error text or an
' empty string, and rethrows failures.
Namespace Database.Módulos.Ventas.Aplicaciones

Public Class Registro
    Inherits Estructura

    ''' <summary>
    ''' Raised with a localized status text when a database operation starts or fails. It is raised
    ''' with an empty string when the operation finishes without error, so a listener can show
    ''' progress and then clear it.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Baseline copy of the values last read or written. It is Nothing until InicializaRegistro
    ''' runs, and its own RegistroOriginal stays Nothing because Clonar does not copy that property.
    ''' </summary>
    Private _RegistroOriginal As Registro
    Public Property RegistroOriginal() As Registro
        Set(ByVal value As Registro)
            _RegistroOriginal = value
        End Set
        Get
            Return _RegistroOriginal
        End Get
    End Property

#Region "Constructores"
    ''' <summary>
    ''' Starts a record with empty text keys and Nothing for the numeric and amount fields.
    ''' RegistroOriginal is not set here, so GetSentenciaUpdate and UpdateRecord need an earlier
    ''' FillRecord, AddRecord or InicializaRegistro call.
    ''' </summary>
    Sub New()
        Sucursal = String.Empty
        Tipo = Nothing
        Folio = String.Empty
        ReferenciaSucursal = String.Empty
        ReferenciaTipo = Nothing
        ReferenciaFolio = String.Empty
        ReferenciaCliente = String.Empty
        Importe = Nothing
        NúmeroDeParcialidad = Nothing
        SaldoAnterior = Nothing
    End Sub

    ''' <summary>
    ''' Replaces whatever Destino points to with a new Registro that holds the ten persisted values.
    ''' ReferenciaTipoAbreviatura and RegistroOriginal are not copied, so the copy has no
    ''' abbreviation and no baseline of its own. Because Destino is ByRef, the caller's variable
    ''' receives the new object.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro()
        With Destino
            .Sucursal = Sucursal
            .Tipo = Tipo
            .Folio = Folio
            .ReferenciaSucursal = ReferenciaSucursal
            .ReferenciaTipo = ReferenciaTipo
            .ReferenciaFolio = ReferenciaFolio
            .ReferenciaCliente = ReferenciaCliente
            .Importe = Importe
            .NúmeroDeParcialidad = NúmeroDeParcialidad
            .SaldoAnterior = SaldoAnterior
        End With
    End Sub

    Public Sub InicializaRegistro()
        ' Passing the RegistroOriginal property ByRef makes Visual Basic read it into a temporary,
        ' let Clonar put the new object there, and then write it back through the setter. The
        ' result is that the baseline becomes a fresh snapshot of the current fields.
        Clonar(RegistroOriginal)
    End Sub
#End Region

#Region "Métodos Generales"
    ''' <summary>
    ''' Builds the ten result columns for a record search. Text keys are left aligned with no format
    ''' and numeric fields are right aligned; NúmeroDeParcialidad reuses the Tipo format and
    ''' SaldoAnterior reuses the Importe format. Captions come from the global Idioma texts, so the
    ''' headings follow the loaded language.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
        Return New List(Of ZenriTor.Core.Database.Bases.Columna) From {
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Sucursal, .Campo = vap_suc, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Tipo, .Campo = vap_tip, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Tipo_Formato},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Folio, .Campo = vap_fol, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_ReferenciaSucursal, .Campo = vap_ref_suc, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_ReferenciaTipo, .Campo = vap_ref_tip, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Tipo_Formato},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_ReferenciaFolio, .Campo = vap_ref_fol, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_ReferenciaCliente, .Campo = vap_ref_cli, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Importe, .Campo = vap_imp, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Importe_Formato},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_NúmeroDeParcialidad, .Campo = vap_num_par, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Tipo_Formato},
            New ZenriTor.Core.Database.Bases.Columna() With {.Texto = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_SaldoAnterior, .Campo = vap_sal_ant, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_Importe_Formato}
            }
    End Function

    ''' <summary>
    ''' Binds the ten persisted values of Objeto to MySqlComando, each under its parameter name
    ''' followed by Sufijo. The suffix lets one command hold two sets of the same names, as
    ''' UpdateRecord does with the baseline (suffix vWHERE_UPDT) and the current values (no suffix).
    ''' AddWithValue infers each parameter type from its value, and callers clear earlier parameters
    ''' first.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
        With Objeto
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Sucursal & Sufijo, .Sucursal)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Tipo & Sufijo, .Tipo)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Folio & Sufijo, .Folio)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Aplicaciones_Registro_ReferenciaSucursal & Sufijo, .ReferenciaSucursal)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Aplicaciones_Registro_ReferenciaTipo & Sufijo, .ReferenciaTipo)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Aplicaciones_Registro_ReferenciaFolio & Sufijo, .ReferenciaFolio)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Aplicaciones_Registro_ReferenciaCliente & Sufijo, .ReferenciaCliente)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Aplicaciones_Registro_Importe & Sufijo, .Importe)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Aplicaciones_Registro_NúmeroDeParcialidad & Sufijo, .NúmeroDeParcialidad)
        MySqlComando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Aplicaciones_Registro_SaldoAnterior & Sufijo, .SaldoAnterior)
    End With
    End Sub

    ''' <summary>
    ''' Places the column list between vPrefijo and vSufijo and passes the text, with Parámetros, to
    ''' the shared GetSentenciaSelect helper. The default list names the ten persisted columns;
    ''' FillRecord passes the in-use list from AplicacionesNombres.Campos instead.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String =
                                              "vapl_suc,vapl_tip,vapl_fol,vapl_ref_suc,vapl_ref_tip,vapl_ref_fol,vapl_ref_cli,vapl_imp,vapl_num_par,vapl_sal_ant",
                                              Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(vPrefijo & ListaCampos & vSufijo, Parámetros)

    End Function
    ''' <summary>
    ''' Built the same way as GetSentenciaSelect, but it ends with vSufijoForFindRecord. Its default
    ''' list gives eight columns readable aliases for the search grid.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String =
                                              "vapl_suc AS Sucursal,vapl_tip AS Tipo,vapl_fol AS Folio,vapl_ref_suc AS ReferenciaSucursal,vapl_ref_tip AS ReferenciaTipo,vapl_ref_fol AS ReferenciaFolio,vapl_ref_cli AS ReferenciaCliente,vapl_imp AS Importe",
                                              Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(vPrefijo & ListaCamposForFindRecord & vSufijoForFindRecord, Parámetros)

    End Function
    Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Dim SentenciaSelectForReports As String
        ' The report text joins the prefix, select list, FROM clause, left join and suffix in that
        ' fixed order before the shared helper applies Parámetros.
        SentenciaSelectForReports = vPrefijoForReports & vSELECTForReports & vFROMForReports & vLEFT_JOIN_Registro_ClienteTipo_Emisor & vSufijoForReports
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentenciaSelectForReports, Parámetros)
    End Function

    ''' <summary>
    ''' Returns the fixed insert text. AddRecord treats an empty result as nothing to do and rolls
    ''' back.
    ''' </summary>
    Public Shared Function GetSentenciaInsert() As String
        Return vSentenciaInsert
    End Function

    ''' <summary>
    ''' Returns the fixed delete text. DeleteRecord skips the database entirely when this is an
    ''' empty string.
    ''' </summary>
    Public Shared Function GetSentenciaDelete() As String
        Return vSentenciaDelete
    End Function

    ''' <summary>
    ''' Builds an update that sets only the columns whose current value differs from
    ''' RegistroOriginal, or returns an empty string when none differ. RegistroOriginal must be set,
    ''' or the first comparison fails on Nothing.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String
        Dim SentenciaUpdate As String
        SentenciaUpdate = String.Empty

        ' The combined test decides whether any statement is built at all, and each field is then
        ' checked again below to pick its fragment. Example: if only Importe changed, the text is
        ' vSentenciaUpdate plus vCambiaImporte, shortened by one character, plus vCondicionUpdate.
        If Sucursal <> RegistroOriginal.Sucursal OrElse
            Tipo <> RegistroOriginal.Tipo OrElse
            Folio <> RegistroOriginal.Folio OrElse
            ReferenciaSucursal <> RegistroOriginal.ReferenciaSucursal OrElse
            ReferenciaTipo <> RegistroOriginal.ReferenciaTipo OrElse
            ReferenciaFolio <> RegistroOriginal.ReferenciaFolio OrElse
            ReferenciaCliente <> RegistroOriginal.ReferenciaCliente OrElse
            Importe <> RegistroOriginal.Importe OrElse
            NúmeroDeParcialidad <> RegistroOriginal.NúmeroDeParcialidad OrElse
            SaldoAnterior <> RegistroOriginal.SaldoAnterior Then
            SentenciaUpdate = vSentenciaUpdate

            ' Fragments are appended in a fixed field order, so the assignments always follow this
            ' order whatever combination of fields changed.
            If Sucursal <> RegistroOriginal.Sucursal Then
                SentenciaUpdate += vCambiaSucursal
            End If
            If Tipo <> RegistroOriginal.Tipo Then
                SentenciaUpdate += vCambiaTipo

            End If
            If Folio <> RegistroOriginal.Folio Then
                SentenciaUpdate += vCambiaFolio
            End If
            If ReferenciaSucursal <> RegistroOriginal.ReferenciaSucursal Then
                SentenciaUpdate += vCambiaReferenciaSucursal
            End If
            If ReferenciaTipo <> RegistroOriginal.ReferenciaTipo Then
                SentenciaUpdate += vCambiaReferenciaTipo
            End If
            If ReferenciaFolio <> RegistroOriginal.ReferenciaFolio Then
                SentenciaUpdate += vCambiaReferenciaFolio
            End If
            If ReferenciaCliente <> RegistroOriginal.ReferenciaCliente Then
                SentenciaUpdate += vCambiaReferenciaCliente
            End If
            If Importe <> RegistroOriginal.Importe Then
                SentenciaUpdate += vCambiaImporte
            End If
            If NúmeroDeParcialidad <> RegistroOriginal.NúmeroDeParcialidad Then
                SentenciaUpdate += vCambiaNumeroDeParcialidad
            End If
            If SaldoAnterior <> RegistroOriginal.SaldoAnterior Then
                SentenciaUpdate += vCambiaSaldoAnterior
            End If
            ' Drops the final character of the text built so far, where the last appended fragment
            ' ends. Each vCambia fragment therefore has to end with exactly one separator
            ' character; otherwise a real character of the assignment would be cut off.
            SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length() - 1)
            ' The condition is appended last. UpdateRecord binds the baseline values under the
            ' vWHERE_UPDT suffix for it, which lets the row be matched by its stored values even
            ' when fields such as Folio were edited.
            SentenciaUpdate += vCondicionUpdate

        End If

        Return SentenciaUpdate
    End Function

#End Region

#Region "Métodos Generales Asíncronos"

    ''' <summary>
    ''' Runs the select with the in-use column list and copies each returned row into this instance,
    ''' taking a new baseline after each one. It returns the number of rows read. With several rows
    ''' the instance ends up holding the last one; with none, its fields and RegistroOriginal stay
    ''' as they were and 0 is returned.
    ''' </summary>
    Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusLeyendoRegistro)

        Dim RecordsAffected As Integer = 0
        Dim Sentencia As String
        Sentencia = GetSentenciaSelect(ListaCampos:=AplicacionesNombres.Campos.EnUso.Aplicaciones.Registro, Parámetros:=Parámetros)
        ' Each operation builds its own connection from the global connection settings, so no
        ' connection is kept open on the instance between calls.
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
        Dim MySqlLector As MySql.Data.MySqlClient.MySqlDataReader
        MySqlLector = Nothing
        Try
            MySqlConexión.Open()
            ' CloseConnection ties the connection's lifetime to the reader. Closing the reader in
            ' Finally releases the connection; Finally also disposes it, for when no reader exists.
            MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            ' A DBNull column leaves the field's previous value in place, so a value from an
            ' earlier row can carry over. The baseline is retaken for each row, so
            ' RegistroOriginal always matches the fields last read.
            While MySqlLector.Read
                FillRecordFromDataReader(MySqlLector)
                InicializaRegistro()
                RecordsAffected += 1
            End While
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' The error text is raised before rethrowing. The closing empty status below is then
            ' skipped, because the exception leaves the method.
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusErrorLeyendoRegistro)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusErrorLeyendoRegistro)
            Throw ex
        Finally
            If MySqlLector IsNot Nothing Then MySqlLector.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        ' Reached only on success; clears the status shown by listeners.
        RaiseEvent EstatusChanged(String.Empty)
        Return RecordsAffected
    End Function

    ''' <summary>
    ''' Copies each non-null column of the reader's current row into the matching property. Tipo,
    ''' ReferenciaTipo and NúmeroDeParcialidad are converted to Short and the two amounts to
    ''' Decimal. Every column looked up here, including vap_ref_tip_a, must be in the select list,
    ''' because a missing name makes Item throw rather than return DBNull.
    ''' </summary>
    Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
        With Me
            If Not IsDBNull(DataReader.Item(vap_suc)) Then
                .Sucursal = CType(DataReader.Item(vap_suc), String)
            End If
            If Not IsDBNull(DataReader.Item(vap_tip)) Then
                .Tipo = CType(DataReader.Item(vap_tip), Short)
            End If
            If Not IsDBNull(DataReader.Item(vap_fol)) Then
                .Folio = CType(DataReader.Item(vap_fol), String)
            End If
            If Not IsDBNull(DataReader.Item(vap_ref_suc)) Then
                .ReferenciaSucursal = CType(DataReader.Item(vap_ref_suc), String)
            End If
            If Not IsDBNull(DataReader.Item(vap_ref_tip)) Then
                .ReferenciaTipo = CType(DataReader.Item(vap_ref_tip), Short)
            End If
            ' ReferenciaTipoAbreviatura is read here, but it is not bound by AddParámetros, not
            ' cloned and not compared by GetSentenciaUpdate, so changing it never produces an
            ' update.
            If Not IsDBNull(DataReader.Item(vap_ref_tip_a)) Then
                .ReferenciaTipoAbreviatura = CType(DataReader.Item(vap_ref_tip_a), String)
            End If

            If Not IsDBNull(DataReader.Item(vap_ref_fol)) Then
                .ReferenciaFolio = CType(DataReader.Item(vap_ref_fol), String)
            End If
            If Not IsDBNull(DataReader.Item(vap_ref_cli)) Then
                .ReferenciaCliente = CType(DataReader.Item(vap_ref_cli), String)
            End If
            If Not IsDBNull(DataReader.Item(vap_imp)) Then
                .Importe = CType(DataReader.Item(vap_imp), Decimal)
            End If
            If Not IsDBNull(DataReader.Item(vap_num_par)) Then
                .NúmeroDeParcialidad = CType(DataReader.Item(vap_num_par), Short)
            End If
            If Not IsDBNull(DataReader.Item(vap_sal_ant)) Then
                .SaldoAnterior = CType(DataReader.Item(vap_sal_ant), Decimal)
            End If
        End With
    End Sub

    'Alta
    Public Function AddRecord() As Integer
        ' Inserts the current fields inside a transaction and, after the commit, takes them as the
        ' new baseline. It returns the affected row count, or 0 when the insert text is empty.
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusAgregandoRegistro)

        Dim RecordsAffected As Integer
        RecordsAffected = 0
        Dim Sentencia As String
        Sentencia = String.Empty
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
        Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            ' The transaction starts after Open and before the statement is chosen, so an empty
            ' insert text still opens a transaction and rolls it back.
            MySqlTransacción = MySqlConexión.BeginTransaction

            Sentencia = GetSentenciaInsert()
            If Sentencia <> String.Empty Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                ' Current values are bound without a suffix, matching the plain parameter names of
                ' the insert text.
                AddParámetros(MySqlComando, Me)
                RecordsAffected = MySqlComando.ExecuteNonQuery()
                MySqlTransacción.Commit()
                ' The baseline is refreshed only after the commit, so a failed insert leaves
                ' RegistroOriginal unchanged.
                InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Rollback is guarded because Open or BeginTransaction may fail before any transaction
            ' exists.
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusErrorAgregandoRegistro)
            Throw ex
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusErrorAgregandoRegistro)
            Throw ex
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(String.Empty)

        Return RecordsAffected
    End Function

    Public Function UpdateRecord() As Integer
        ' Writes the changed columns inside a transaction and returns the affected row count. When
        ' GetSentenciaUpdate finds no change, it rolls back and returns 0. Example: with Importe
        ' changed from 100 to 150, the baseline's 100 and the current 150 are both bound, under
        ' different names.
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusActualizandoRegistro)
        Dim RecordsAffected As Integer
        RecordsAffected = 0
        Dim Sentencia As String
        Sentencia = String.Empty
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
        Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            Sentencia = GetSentenciaUpdate()
            If Sentencia <> String.Empty Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                ' The baseline is bound first under the suffixed names, then the current values.
                ' Both sets are needed because one statement may set new values and match old
                ' ones.
                AddParámetros(MySqlComando, RegistroOriginal, AplicacionesNombres.vWHERE_UPDT)
                AddParámetros(MySqlComando, Me)
                RecordsAffected = MySqlComando.ExecuteNonQuery()
                MySqlTransacción.Commit()
                ' Taking the new baseline after the commit means a second call with no further
                ' edits returns 0 without touching the table. A failure keeps the old baseline, so
                ' a retry matches the same stored values.
                InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusErrorActualizandoRegistro)
            Throw ex
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusErrorActualizandoRegistro)
            Throw ex
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(String.Empty)
        Return RecordsAffected
    End Function

    Public Function DeleteRecord() As Integer
        ' Deletes the row described by the current field values, not by RegistroOriginal, inside a
        ' transaction, and leaves the baseline as it was. When the delete text is empty, no
        ' connection is opened and 0 is returned, though the start and empty status events are
        ' still raised.
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusBORRANDORegistro)

        Dim RecordsAffected As Integer
        RecordsAffected = 0
        Dim Sentencia As String
        Sentencia = GetSentenciaDelete()
        If Sentencia <> String.Empty Then
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            MySqlComando.Parameters.Clear()
            ' Parameters are bound before the Try block, so a binding error reaches the caller
            ' without the error status text.
            AddParámetros(MySqlComando, Me)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                RecordsAffected = MySqlComando.ExecuteNonQuery()
                MySqlTransacción.Commit()
            Catch ex As MySql.Data.MySqlClient.MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusErrorBORRANDORegistro)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.vEstatusErrorBORRANDORegistro)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
        End If
        RaiseEvent EstatusChanged(String.Empty)
        Return RecordsAffected
    End Function

    ''' <summary>
    ''' Returns the next number for the document given by Sucursal, Tipo and Folio. The result is 1
    ''' when no row or only nulls come back, and otherwise the last row's value plus 1. Example:
    ''' rows returning 1, 2, 3 in that order give 4, so the result depends on the query's row order
    ''' rather than on a maximum.
    ''' </summary>
    Public Function GetNextNúmeroDeParcialidad(ByVal Sucursal As String, ByVal Tipo As Integer, ByVal Folio As String) As Integer
        Dim NextNúmeroDeParcialidad As Integer = 1
        ' Inside this method, Sucursal, Tipo and Folio refer to the arguments, which hide the
        ' instance properties of the same names; the instance fields are neither read nor changed.
        Dim Consulta As String = vSELECT_Registro & vWHERE_ReferenciaSucursalIgualA & vAND_TipoIgualA & vAND_FolioIgualA
        Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Consulta, Conexión)
        Dim Lector As MySql.Data.MySqlClient.MySqlDataReader
        Lector = Nothing
        Try
            Comando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Sucursal, Sucursal)
            Comando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Tipo, Tipo)
            Comando.Parameters.AddWithValue(AplicacionesNombres.Parámetros.Folio, Folio)
            Conexión.Open()
            Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)
            While Lector.Read()
                ' The column is looked up by the localized caption text also used in
                ' GetColumnasForFindRecord, so the query must return the value under that name in
                ' the current language.
                If Not IsDBNull(Lector.Item(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_NúmeroDeParcialidad)) Then
                    NextNúmeroDeParcialidad = Lector.Item(ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_NúmeroDeParcialidad) + 1
                End If
            End While
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Unlike the other data methods, this one raises no status event, and errors pass
            ' straight to the caller.
            Throw ex
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing the reader also closes the connection because of CloseConnection. The
            ' connection is disposed as well, for the case where ExecuteReader never ran.
            If Lector IsNot Nothing Then Lector.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If Conexión IsNot Nothing Then Conexión.Dispose()
        End Try

        Return NextNúmeroDeParcialidad
    End Function

#End Region

End Class

End Namespace
