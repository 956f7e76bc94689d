' Stores bank documents for the working branch and keeps account balances, folio counters and
' linked purchase documents in step with them. An instance holds one document. FillRecord loads it
' and copies it into RegistroOriginal through InicializaRegistro, so GetSentenciaUpdate can later
' emit only the columns that changed. AddRecord and CancelRecord open a connection and a
' transaction, then pass one MySqlCommand to the shared CreateDocument or CancelDocument. Those
' methods reuse that command for the document statement, the balance change, the folio advance and
' the purchase-side document. Parameter names are shared between AddParámetros and the statement
' builders, so the two must change together.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Bancos.Documentos
    ''' <summary>
    ''' One bank document. Clonar copies its fields one by one, and GetSentenciaUpdate compares them
    ''' one by one, so a new field has to be added to New, Clonar, AddParámetros, the INSERT, the
    ''' UPDATE and FillRecordFromDataReader.
    ''' </summary>
    Public Class Registro
        Inherits Estructura
        ''' <summary>
        ''' Looks up the folio that the next document of type Tipo should use. Cheques read it from
        ''' the account row, so Cuenta matters only when Tipo is the cheque type. Every other type
        ''' reads it from the folio table for this branch and the bank module.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo(Tipo As Integer, Optional Cuenta As String = "") As String
            Dim CódigoSiguiente As String = ""

            ' The account row is matched on the working branch code and on Cuenta. Cuenta is
            ' escaped because it is pasted into the WHERE text as a quoted literal.
            If Tipo = Constantes.TipoCheque Then
                Dim RegistroAnterior As New Cuentas.Registro

                Try
                    RegistroAnterior.FillRecord(New Parámetros With {.Where = cpBcta_suc & sysIgualComillaSimple & EstructuraGlobal.SucursalDeTrabajo.Código & sysFinanciero & cpBcta_cod & sysIgualComillaSimple & MySqlHelper.EscapeString(Cuenta) & sysComillaSimple, .NúmeroRegistros = 1})

                    If RegistroAnterior.Folio <> "" Then
                        CódigoSiguiente = RegistroAnterior.Folio
                    End If
                Catch ExceptionMySQL As MySqlException
                Catch Exception As Exception
                End Try
            Else
                ' For non-cheque types the counter is keyed by branch, by MóduloBancos and by the
                ' movement type. Tipo is an Integer, so it is appended without quotes.
                Dim FolioDocumento As New Folios.Registro

                Try
                    FolioDocumento.FillRecord(New Parámetros With {.Where = cpFabr_suc & sysIgualComillaSimple & EstructuraGlobal.SucursalDeTrabajo.Código & sysFinanciero & cpFabr_mod & sysIgualComillaSimple & MóduloBancos & sysFinanciero & cpFabr_mvt & sysIgual & Tipo, .NúmeroRegistros = 1})

                    If FolioDocumento.Siguiente <> "" Then
                        CódigoSiguiente = FolioDocumento.Siguiente
                    End If
                Catch ExceptionMySQL As MySqlException
                Catch Exception As Exception
                End Try
            End If

            ' The result stays empty when no row supplies a folio or when reading raises.
            ' CreateDocument relies on that empty value to keep the document's own folio.
            Return CódigoSiguiente.ToUpper
        End Function

        ''' <summary>
        ''' Carries a status text. It is raised with Leyendo, Grabando or Cancelando when an
        ''' operation starts, with the matching error text before an exception is rethrown, and with
        ''' an empty string after success.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Snapshot of the last loaded or saved state. GetSentenciaUpdate reads it unconditionally,
        ''' so InicializaRegistro must have run before an update is built.
        ''' </summary>
        Public Property RegistroOriginal As Registro
        ''' <summary>
        ''' Creates empty sub-records rather than leaving Nothing, because Clonar, AddParámetros and
        ''' FillRecordFromDataReader dereference Cuenta, Tipo and Rubro directly.
        ''' </summary>
        Public Sub New()
            Cuenta = New Cuentas.Registro
            Tipo = New Movimientos.Registro
            Folio = ""
            Rubro = New Rubros.Registro
            ' Date is a value type, so Nothing here means the minimum Date value. AddParámetros
            ' formats it like any other date.
            Fecha = Nothing
            Estatus = ""
            Beneficiario = ""
            Importe = 0
            Concepto = ""
            ReferenciaMódulo = ""
            ReferenciaTipo = -1
            ReferenciaFolio = ""
            ReferenciaEspecial = ""
            FechaDeCancelación = Nothing
        End Sub
        ''' <summary>
        ''' Replaces Destino with a fresh Registro and fills it, so any instance the caller passed
        ''' in is discarded. Cuenta, Tipo and Rubro are copied through their own Clonar methods
        ''' instead of being assigned, which means the copy does not share those objects with the
        ''' source. Aplicaciones is not among the copied members.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro

            With Destino
                Me.Cuenta.Clonar(.Cuenta)
                Me.Tipo.Clonar(.Tipo)
                .Folio = Me.Folio
                ' When Rubro is Nothing, the copy keeps the empty Rubro created by New.
                If Me.Rubro IsNot Nothing Then
                    Me.Rubro.Clonar(.Rubro)
                End If
                .Fecha = Me.Fecha
                .Estatus = Me.Estatus
                .Beneficiario = Me.Beneficiario
                .Importe = Me.Importe
                .Concepto = Me.Concepto
                .ReferenciaMódulo = Me.ReferenciaMódulo
                .ReferenciaTipo = Me.ReferenciaTipo
                .ReferenciaFolio = Me.ReferenciaFolio
                .ReferenciaEspecial = Me.ReferenciaEspecial
                .FechaDeCancelación = Me.FechaDeCancelación
            End With
        End Sub
        ''' <summary>
        ''' Refreshes the change-tracking snapshot. It runs after each row read and after a
        ''' successful add or cancel.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub
        ''' <summary>
        ''' Grid columns for the search dialog. The last column shows the amount right-aligned with
        ''' two decimals, and the others are plain left-aligned text.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
            Return New List(Of Columna) From {
                New Columna With {.Texto = cpFolio, .Campo = cpFolio, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                New Columna With {.Texto = cpFecha, .Campo = cpFecha, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                New Columna With {.Texto = cpTipo, .Campo = cpEtiquetaCorta, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                New Columna With {.Texto = cpEstatus, .Campo = cpEstatus, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                New Columna With {.Texto = cpCuenta, .Campo = cpNombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                New Columna With {.Texto = cpConcepto, .Campo = cpConcepto, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                New Columna With {.Texto = cpTotal, .Campo = cpImporte, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = sysFormatoNumerosConDosDecimales}
            }
        End Function
        ''' <summary>
        ''' Binds every document field to the command. Sufijo is appended to each parameter name, so
        ''' the same object can be bound more than once under distinct names.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, ByVal Optional Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(pCuenta & Sufijo, .Cuenta.Código)
                MySqlComando.Parameters.AddWithValue(pTipo & Sufijo, .Tipo.Código)
                MySqlComando.Parameters.AddWithValue(pFolio & Sufijo, .Folio)
                ' A missing Rubro and a Rubro with an empty code are both bound as Nothing rather
                ' than as an empty code.
                If .Rubro Is Nothing OrElse .Rubro.Código = "" Then
                    MySqlComando.Parameters.AddWithValue(pRubro & Sufijo, Nothing)
                Else
                    MySqlComando.Parameters.AddWithValue(pRubro & Sufijo, .Rubro.Código)
                End If
                ' Dates are sent as text in sysFormatoFechaDB, not as Date values. The
                ' cancellation date is formatted even when it was never set.
                MySqlComando.Parameters.AddWithValue(pFecha & Sufijo, .Fecha.ToString(sysFormatoFechaDB))
                MySqlComando.Parameters.AddWithValue(pEstatus & Sufijo, .Estatus)
                MySqlComando.Parameters.AddWithValue(pBeneficiario & Sufijo, .Beneficiario)
                MySqlComando.Parameters.AddWithValue(pImporte & Sufijo, .Importe)
                MySqlComando.Parameters.AddWithValue(pConcepto & Sufijo, .Concepto)
                MySqlComando.Parameters.AddWithValue(pReferenciaMódulo & Sufijo, .ReferenciaMódulo)
                MySqlComando.Parameters.AddWithValue(pReferenciaTipo & Sufijo, .ReferenciaTipo)
                MySqlComando.Parameters.AddWithValue(pReferenciaFolio & Sufijo, .ReferenciaFolio)
                MySqlComando.Parameters.AddWithValue(pReferenciaEspecial & Sufijo, .ReferenciaEspecial)
                MySqlComando.Parameters.AddWithValue(pFechaDeCancelación & Sufijo, .FechaDeCancelación.ToString(sysFormatoFechaDB))
            End With
        End Sub
        ''' <summary>
        ''' Devuelve la sentencia SELECT bajo las condiciones del Objeto Parámetros recibido
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "bdoc_cta,bdoc_tip,bdoc_fol,bdoc_rub,bdoc_fch,bdoc_sta,bdoc_ben,bdoc_imp,bdoc_con,bdoc_ref_mod,bdoc_ref_tip,bdoc_ref_fol,bdoc_ref_esp,bdoc_fch_can", Optional Parámetros As Parámetros = Nothing) As String
            ' The default field list covers the document's fourteen columns. The FROM target is
            ' composed from the working branch code and the bank module constant, and the core
            ' helper adds the WHERE and limits taken from Parámetros.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(sysSELECT & ListaCampos & sysFROM & EstructuraGlobal.SucursalDeTrabajo.Código & sysT & MóduloBancos & sysComillaSimple, Parámetros, ServidoresEnum.Local, True)
        End Function
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "bdoc_fol AS Folio,bdoc_fch AS Fecha,bcm_abr AS Tipo,bdoc_sta AS Estatus,bcta_nom AS Cuenta,bdoc_con AS Concepto,bdoc_imp AS Total", Optional Parámetros As Parámetros = Nothing) As String
            ' The aliases in the default list line up with the search columns from
            ' GetColumnasForFindRecord. The joined source comes from sysFROMForFindRecord.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(sysSELECT & ListaCamposForFindRecord & sysFROMForFindRecord, Parámetros, ServidoresEnum.Local, True)
        End Function
        Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(sysSELECTForReports, Parámetros, ServidoresEnum.Local, True)
        End Function
        Public Shared Function GetSentenciaInsert() As String
            ' The fourteen placeholders follow the column order in cpBdocINSERT and match the
            ' names that AddParámetros binds, so all three must change together.
            Return sysINSERTINTO & cpBdocINSERT & pCuenta & sysComa & pTipo & sysComa & pFolio & sysComa & pRubro & sysComa & pFecha & sysComa & pEstatus & sysComa & pBeneficiario & sysComa & pImporte & sysComa & pConcepto & sysComa & pReferenciaMódulo & sysComa & pReferenciaTipo & sysComa & pReferenciaFolio & sysComa & pReferenciaEspecial & sysComa & pFechaDeCancelación & sysPARÉNTESIS_DER & sysCierraSQL
        End Function
        Public Shared Function GetSentenciaDelete() As String
            ' Deletion is filtered only by WHERECodigo, so the key parameters that condition uses
            ' must already be bound.
            Return sysDELETEFROM & WHERECodigo
        End Function
        ''' <summary>
        ''' Returns an empty string when no field differs from RegistroOriginal. Otherwise it
        ''' returns an UPDATE that sets only the differing columns to their parameters.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim SentenciaUPDATE As String = ""

            ' The outer test repeats every inner test. This guarantees that at least one
            ' assignment and its trailing comma are appended before the Substring below.
            If Cuenta.Código <> RegistroOriginal.Cuenta.Código OrElse Tipo.Código <> RegistroOriginal.Tipo.Código OrElse Folio <> RegistroOriginal.Folio OrElse Rubro.Código <> RegistroOriginal.Rubro.Código OrElse Fecha <> RegistroOriginal.Fecha OrElse Estatus <> RegistroOriginal.Estatus OrElse Beneficiario <> RegistroOriginal.Beneficiario OrElse Importe <> RegistroOriginal.Importe OrElse Concepto <> RegistroOriginal.Concepto OrElse ReferenciaMódulo <> RegistroOriginal.ReferenciaMódulo OrElse ReferenciaTipo <> RegistroOriginal.ReferenciaTipo OrElse ReferenciaFolio <> RegistroOriginal.ReferenciaFolio OrElse ReferenciaEspecial <> RegistroOriginal.ReferenciaEspecial OrElse FechaDeCancelación <> RegistroOriginal.FechaDeCancelación Then
                SentenciaUPDATE = sysUPDATE & sysSET

                If Cuenta.Código <> RegistroOriginal.Cuenta.Código Then
                    SentenciaUPDATE &= cpBdoc_cta & sysIgual & pCuenta & sysComa
                End If
                If Tipo.Código <> RegistroOriginal.Tipo.Código Then
                    SentenciaUPDATE &= cpBdoc_tip & sysIgual & pTipo & sysComa
                End If
                If Folio <> RegistroOriginal.Folio Then
                    SentenciaUPDATE &= cpBdoc_fol & sysIgual & pFolio & sysComa
                End If
                If Rubro.Código <> RegistroOriginal.Rubro.Código Then
                    SentenciaUPDATE &= cpBdoc_rub & sysIgual & pRubro & sysComa
                End If
                If Fecha <> RegistroOriginal.Fecha Then
                    SentenciaUPDATE &= cpBdoc_fch & sysIgual & pFecha & sysComa
                End If
                If Estatus <> RegistroOriginal.Estatus Then
                    SentenciaUPDATE &= cpBdoc_sta & sysIgual & pEstatus & sysComa
                End If
                If Beneficiario <> RegistroOriginal.Beneficiario Then
                    SentenciaUPDATE &= cpBdoc_ben & sysIgual & pBeneficiario & sysComa
                End If
                If Importe <> RegistroOriginal.Importe Then
                    SentenciaUPDATE &= cpBdoc_imp & sysIgual & pImporte & sysComa
                End If
                If Concepto <> RegistroOriginal.Concepto Then
                    SentenciaUPDATE &= cpBdoc_con & sysIgual & pConcepto & sysComa
                End If
                If ReferenciaMódulo <> RegistroOriginal.ReferenciaMódulo Then
                    SentenciaUPDATE &= cpBdoc_ref_mod & sysIgual & pReferenciaMódulo & sysComa
                End If
                If ReferenciaTipo <> RegistroOriginal.ReferenciaTipo Then
                    SentenciaUPDATE &= cpBdoc_ref_tip & sysIgual & pReferenciaTipo & sysComa
                End If
                If ReferenciaFolio <> RegistroOriginal.ReferenciaFolio Then
                    SentenciaUPDATE &= cpBdoc_ref_fol & sysIgual & pReferenciaFolio & sysComa
                End If
                If ReferenciaEspecial <> RegistroOriginal.ReferenciaEspecial Then
                    SentenciaUPDATE &= cpBdoc_ref_esp & sysIgual & pReferenciaEspecial & sysComa
                End If
                If FechaDeCancelación <> RegistroOriginal.FechaDeCancelación Then
                    SentenciaUPDATE &= cpBdoc_fch_can & sysIgual & pFechaDeCancelación & sysComa
                End If

                ' Drops the final comma. For example, if only Importe and Concepto differ, two
                ' assignments each ending in a comma are built, and the last comma is cut before
                ' WHERECodigo is added.
                SentenciaUPDATE = SentenciaUPDATE.Substring(0, SentenciaUPDATE.Length - 1)

                SentenciaUPDATE &= WHERECodigo
            End If

            Return SentenciaUPDATE
        End Function
        Public Shared Function GetSentenciaCancel() As String
            ' The status is written as the EstatusCancelado literal, while the cancellation date
            ' comes from the bound parameter. CancelDocument binds that date right after setting
            ' it to Now.
            Return sysUPDATE & sysSET & cpBdoc_sta & sysIgualComillaSimple & EstatusCancelado & sysComillaSimple & sysComa & cpBdoc_fch_can & sysIgual & pFechaDeCancelación & WHERECodigo
        End Function
        ''' <summary>
        ''' Rellena un Objeto EstructuraBases a partir de la instrucción SELECT generada por la función getSentenciaSELECT.
        ''' </summary>
        Overloads Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
            ' The empty status is raised only on the success path. When an error occurs, the last
            ' status seen is the error text.
            RaiseEvent EstatusChanged(Leyendo)

            Dim NúmeroRegistrosLeídos As Integer = 0
            ' Uses ListaCamposRegistro rather than the default list, because
            ' FillRecordFromDataReader also reads the account, type and rubro columns from the
            ' same row.
            Dim SentenciaSELECT As String = GetSentenciaSelect(ListaCamposRegistro, Parámetros)
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(SentenciaSELECT, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()

                'Creamos el objeto DataReader con la ejecución de la instrucción SELECT
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Each row overwrites the same instance and re-snapshots it. If several rows
                ' match, the object ends holding the last one, and the returned count tells the
                ' caller how many were read.
                While MySqlDataReader.Read
                    FillRecordFromDataReader(MySqlDataReader)
                    InicializaRegistro()

                    NúmeroRegistrosLeídos += 1
                End While
            Catch ExceptionMySQL As MySqlException
                RaiseEvent EstatusChanged(ErrorAlLeer)
                Throw ExceptionMySQL
            Catch Exception As Exception
                RaiseEvent EstatusChanged(ErrorAlLeer)
                Throw Exception
            Finally
                If MySqlDataReader IsNot Nothing Then
                    MySqlDataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged("")

            Return NúmeroRegistrosLeídos
        End Function
        ''' <summary>
        ''' Rellena el objeto EstructurasBases a partir del objeto DataReader recibido.
        ''' </summary>
        Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            ' The sub-records read their own columns from the same row, so the SELECT must include
            ' them.
            Cuenta.FillRecordFromDataReader(DataReader)
            Tipo.FillRecordFromDataReader(DataReader)
            ' A NULL column leaves the current value untouched. That value is either the default
            ' from New or whatever an earlier row of the same FillRecord loop left behind.
            If Not IsDBNull(DataReader.Item(cpFolio)) Then
                Folio = DataReader.Item(cpFolio)
            End If
            Rubro.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader.Item(cpFecha)) Then
                Fecha = DataReader.Item(cpFecha)
            End If
            If Not IsDBNull(DataReader.Item(cpEstatus)) Then
                Estatus = DataReader.Item(cpEstatus)
            End If
            If Not IsDBNull(DataReader.Item(cpBeneficiario)) Then
                Beneficiario = DataReader.Item(cpBeneficiario)
            End If
            If Not IsDBNull(DataReader.Item(cpImporte)) Then
                Importe = DataReader.Item(cpImporte)
            End If
            If Not IsDBNull(DataReader.Item(cpConcepto)) Then
                Concepto = DataReader.Item(cpConcepto)
            End If
            If Not IsDBNull(DataReader.Item(cpReferenciaMódulo)) Then
                ReferenciaMódulo = DataReader.Item(cpReferenciaMódulo)
            End If
            If Not IsDBNull(DataReader.Item(cpReferenciaTipo)) Then
                ReferenciaTipo = DataReader.Item(cpReferenciaTipo)
            End If
            If Not IsDBNull(DataReader.Item(cpReferenciaFolio)) Then
                ReferenciaFolio = DataReader.Item(cpReferenciaFolio)
            End If
            If Not IsDBNull(DataReader.Item(cpReferenciaEspecial)) Then
                ReferenciaEspecial = DataReader.Item(cpReferenciaEspecial)
            End If
            If Not IsDBNull(DataReader.Item(cpFechaDeCancelación)) Then
                FechaDeCancelación = DataReader.Item(cpFechaDeCancelación)
            End If
        End Sub
        ''' <summary>
        ''' Agrega un registro a la base de datos.
        ''' </summary>
        ''' <returns>Regresa el número de registros afectados.</returns>
        Public Function AddRecord() As Integer
            ' The Grabando status is raised before the connection is opened, so connection
            ' failures also end in ErrorAlGrabar.
            RaiseEvent EstatusChanged(Grabando)

            Dim RegistrosAfectados As Integer = 0
            Dim SentenciaCmd As String = ""
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(SentenciaCmd, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()

                ' The transaction is begun only after Open succeeds. The Nothing checks in the
                ' catch blocks cover failures that happen before this point.
                MySqlTransacción = MySqlConexión.BeginTransaction

                RegistrosAfectados = CreateDocument(MySqlComando, Me)

                MySqlTransacción.Commit()

                ' Runs after the commit, so the snapshot reflects the folio that CreateDocument
                ' may have assigned.
                InicializaRegistro()
            Catch ExceptionMySQL As MySqlException
                ' Rolls back whatever ran before the failure and then rethrows, so the caller
                ' still sees the exception.
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(ErrorAlGrabar)
                Throw ExceptionMySQL
            Catch Exception As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(ErrorAlGrabar)
                Throw Exception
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

            RaiseEvent EstatusChanged("")

            Return RegistrosAfectados
        End Function
        ''' <summary>
        ''' Cancela un registro en la base de datos.
        ''' </summary>
        ''' <returns>Regresa el número de registros afectados.</returns>
        Public Function CancelRecord() As Integer
            ' Follows the same open, transaction, commit and snapshot pattern as AddRecord, but
            ' uses the cancellation statuses.
            RaiseEvent EstatusChanged(Cancelando)

            Dim RegistrosAfectados As Integer = 0
            Dim SentenciaCmd As String = ""
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(SentenciaCmd, MySqlConexión, MySqlTransacción)

            Try
                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                ' CancelDocument sets FechaDeCancelación on this instance, so the snapshot taken
                ' after the commit includes that date.
                RegistrosAfectados = CancelDocument(MySqlComando, Me)

                MySqlTransacción.Commit()

                InicializaRegistro()
            Catch ExceptionMySQL As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(ErrorAlCancelar)
                Throw ExceptionMySQL
            Catch Exception As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(ErrorAlCancelar)
                Throw Exception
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

            RaiseEvent EstatusChanged("")

            Return RegistrosAfectados
        End Function

        ''' <summary>
        ''' Inserts the document, adjusts the account balance, advances the folio counter and, for
        ''' cheques and transfers that carry applications, creates a purchase note. Every step runs
        ''' on the caller's command, whose parameters are cleared and rebound between steps.
        ''' </summary>
        Public Shared Function CreateDocument(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro) As Integer
            Dim RegistrosAfectados As Integer = 0
            Dim SentenciaCmd As String = ""

            Try
                With Objeto
                    Dim Folio As String = ""
                    ' Only non-cheque types take their folio from the counter. A cheque keeps the
                    ' folio already set on the object.
                    If Objeto.Tipo.Código <> Constantes.TipoCheque Then
                        Folio = GetSiguienteCódigo(.Tipo.Código, .Cuenta.Código)

                        ' The object's folio is replaced only when the lookup produced a non-empty
                        ' value that differs from it.
                        If Folio.Length > 0 AndAlso Folio <> .Folio Then
                            .Folio = Folio
                        End If
                    End If

                    ' Clears parameters left by any previous use of the shared command before
                    ' binding this document.
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Objeto, "")

                    SentenciaCmd = GetSentenciaInsert()
                    MySqlComando.CommandText = SentenciaCmd

                    ' The method's return value is the row count of this insert alone. The later
                    ' statements do not change it.
                    RegistrosAfectados = MySqlComando.ExecuteNonQuery

                    ' The signed balance change. SumarAlSaldo with an Importe of 150 binds 150,
                    ' DescontarDelSaldo binds -150, and any other kind keeps the default of 0.
                    MySqlComando.Parameters.AddWithValue(pImporteModificación, 0D)
                    Select Case Objeto.Tipo.Tipo
                        Case TipoMovimientosEnum.SumarAlSaldo
                            MySqlComando.Parameters(pImporteModificación).Value = .Importe
                        Case TipoMovimientosEnum.DescontarDelSaldo
                            MySqlComando.Parameters(pImporteModificación).Value = -.Importe
                    End Select

                    ' The balance UPDATE runs on the same command, so it sees the document
                    ' parameters still bound from the insert together with the amount just added.
                    SentenciaCmd = Cuentas.Registro.GetSentenciaUpdateSaldo()
                    MySqlComando.CommandText = SentenciaCmd

                    MySqlComando.ExecuteNonQuery()
                End With

                ' Cheques advance the folio stored on the account. pFolio, still bound from the
                ' insert, is overwritten with the folio that GetSiguienteFolio computes from the
                ' one just used.
                If Objeto.Tipo.Código = Constantes.TipoCheque Then
                    SentenciaCmd = Cuentas.Registro.GetSentenciaUpdateFolio()
                    MySqlComando.Parameters(pFolio).Value = ZenriTor.Core.Funciones.Folios.GetSiguienteFolio(Objeto.Folio, True)
                    MySqlComando.CommandText = SentenciaCmd

                    MySqlComando.ExecuteNonQuery()
                Else
                    ' Other types advance the folio counter row for this branch, module and
                    ' movement type.
                    Dim Folio As New Folios.Registro With {.Sucursal = EstructuraGlobal.SucursalDeTrabajo.Código,
                                                           .Módulo = MóduloBancos,
                                                           .Movimiento = Objeto.Tipo.Código,
                                                           .Siguiente = ZenriTor.Core.Funciones.Folios.GetSiguienteFolio(Objeto.Folio, True)}

                    MySqlComando.Parameters.Clear()
                    Folios.Registro.AddParámetros(MySqlComando, Folio, "")

                    SentenciaCmd = Folios.Registro.GetSentenciaUpdate()
                    MySqlComando.CommandText = SentenciaCmd

                    ' The counter is updated first. If the update does not touch exactly one row,
                    ' it is inserted instead, so the first document of a type creates its own
                    ' counter.
                    If MySqlComando.ExecuteNonQuery <> 1 Then
                        SentenciaCmd = Folios.Registro.GetSentenciaInsert()
                        MySqlComando.CommandText = SentenciaCmd

                        MySqlComando.ExecuteNonQuery()
                    End If
                End If

                'Cuentas originarias o clonadas de COMPRAS manejan el documento afectado.
                If Objeto.Tipo.Código = Constantes.TipoCheque OrElse Objeto.Tipo.Código = Constantes.TipoTransferencia Then
                    ' Applications are required both to exist and to be non-empty before a
                    ' purchase document is created.
                    If Objeto.Aplicaciones IsNot Nothing Then
                        If Objeto.Aplicaciones.Count > 0 Then
                            Dim RegistroDocumento As New Compras.Documentos.Registro
                            With RegistroDocumento
                                .Aplicaciones = Objeto.Aplicaciones
                                Objeto.Cuenta.Sucursal.Clonar(.Sucursal)

                                ' The purchase document takes the NotaDeCargo type, and its folio
                                ' is read from that type's record.
                                .Tipo.FillRecord(New Parámetros With {.Where = cpFabr_cod & sysIgual & Compras.TipoDocumento.NotaDeCargo})
                                .Folio = .Tipo.Folio
                                ' The supplier is looked up by this document's ReferenciaFolio,
                                ' which is escaped because it is pasted into the WHERE text.
                                .Proveedor.FillRecord(New Parámetros With {.Where = cpProv_num & sysIgualComillaSimple & MySqlHelper.EscapeString(Objeto.ReferenciaFolio) & sysComillaSimple})
                                .Fecha = Objeto.Fecha
                                .Estatus = EstatusActivo
                                ' These four references point back to this bank document.
                                ' CancelDocument filters on the same values to find the purchase
                                ' document again.
                                .ReferenciaMódulo = MóduloBancos
                                .ReferenciaFolio = Objeto.Folio
                                .ReferenciaTipo = Objeto.Tipo.Código
                                .ReferenciaEspecial = Objeto.Cuenta.Código
                                .SubTotal = Objeto.Importe
                                .Impuesto = 0
                                .Total = Objeto.Importe
                                .Saldo = 0
                            End With

                            ' Runs on the same command, so it works against whatever parameters
                            ' are bound at that moment.
                            Compras.Documentos.Registro.CreateDocument(MySqlComando, RegistroDocumento, Nothing)
                        End If
                    End If
                End If
            Catch ExceptionMySQL As MySqlException
                Throw ExceptionMySQL
            Catch Exception As Exception
                Throw Exception
            End Try

            Return RegistrosAfectados
        End Function

        ''' <summary>
        ''' Marks the document cancelled, reverses its balance effect and, for cheques and transfers
        ''' that came from purchases, cancels the purchase document created with them.
        ''' </summary>
        Public Shared Function CancelDocument(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro) As Integer
            Dim RegistrosAfectados As Integer = 0
            Dim SentenciaCmd As String = ""

            Try
                With Objeto
                    ' The date is set on the object itself before binding, so the caller's
                    ' instance keeps the same date that is sent to the database.
                    Objeto.FechaDeCancelación = Now
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Objeto, "")

                    SentenciaCmd = GetSentenciaCancel()
                    MySqlComando.CommandText = SentenciaCmd

                    RegistrosAfectados = MySqlComando.ExecuteNonQuery

                    ' The sign is the opposite of CreateDocument. Cancelling a SumarAlSaldo
                    ' document of 200 binds -200, and cancelling a DescontarDelSaldo document of
                    ' 200 binds 200.
                    MySqlComando.Parameters.AddWithValue(pImporteModificación, 0D)
                    Select Case Objeto.Tipo.Tipo
                        Case TipoMovimientosEnum.SumarAlSaldo
                            MySqlComando.Parameters(pImporteModificación).Value = -.Importe
                        Case TipoMovimientosEnum.DescontarDelSaldo
                            MySqlComando.Parameters(pImporteModificación).Value = .Importe
                    End Select
                    SentenciaCmd = Cuentas.Registro.GetSentenciaUpdateSaldo()
                    MySqlComando.CommandText = SentenciaCmd

                    MySqlComando.ExecuteNonQuery()

                    'Cuentas originarias o clonadas de COMPRAS manejan el documento afectado.
                    If Objeto.Tipo.Código = Constantes.TipoCheque OrElse Objeto.Tipo.Código = Constantes.TipoTransferencia Then
                        ' Only documents whose ReferenciaMódulo is the purchases module, or that
                        ' module followed by sysNota, have a linked purchase document to cancel.
                        If Objeto.ReferenciaMódulo = MóduloCompras OrElse Objeto.ReferenciaMódulo = MóduloCompras & sysNota Then
                            Dim Factura As New Compras.Documentos.Registro
                            ' The lookup matches the account's branch, the bank module, this type,
                            ' this folio and this account code, and it only considers active
                            ' documents. The cancellation happens only when exactly one row is
                            ' read.
                            If Factura.FillRecord(New Parámetros With {.Where = cpDocSucursal & sysIgualComillaSimple & MySqlHelper.EscapeString(Objeto.Cuenta.Sucursal.Código) & sysComillaSimple & sysAnd & cpDocModuloOriginario & sysIgualComillaSimple & MóduloBancos & sysComillaSimple & sysAnd & cpDocTipoOriginario & sysIgualComillaSimple & Objeto.Tipo.Código & sysComillaSimple & sysAnd & cpDocFolioOriginario & sysIgualComillaSimple & MySqlHelper.EscapeString(Objeto.Folio) & sysComillaSimple & sysAnd & cpDocEspeciaDelOriginario & sysIgualComillaSimple & MySqlHelper.EscapeString(Objeto.Cuenta.Código) & sysComillaSimple & sysAnd & cpBdocESTATUS & sysIgualComillaSimple & EstatusActivo & sysComillaSimple}) = 1 Then
                                Compras.Documentos.Registro.CancelDocument(MySqlComando, Factura)
                            End If
                        End If
                    End If
                End With
            Catch ExceptionMySQL As MySqlException
                Throw ExceptionMySQL
            Catch Exception As Exception
                Throw Exception
            End Try

            Return RegistrosAfectados
        End Function
    End Class
End Namespace
