' Maps one record of the table behind tcRegistroDescuentos onto this object and runs its read,
' insert, update and delete against MySQL. After each successful load, insert or update, the
' object keeps a cloned snapshot in RegistroOriginal. GetSentenciaUpdate compares the current
' values with that snapshot to build an UPDATE naming only the changed columns, and UpdateRecord
' binds the snapshot under suffixed parameter names beside the current values. Each database
' method opens its own connection, reports progress through EstatusChanged, rolls back and
' rethrows on failure, and disposes what it created in Finally. Shared helpers supply grid
' columns, SQL text and parameter binding for reuse.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Parámetros
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Namespace Database.Módulos.Inventarios.Descuentos
    Public Class Registro
        Inherits Estructura

#Region "Eventos"

        ''' <summary>
        ''' Raised with tcLeyendoRegistro, tcAgregandoRegistro, tcModificandoRegistro or
        ''' tcEliminandoRegistro when an operation starts. It is raised with tcError just before an
        ''' exception is rethrown, and with tcAplicación when an operation ends without an
        ''' exception.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Snapshot of the values last loaded or saved. It stays Nothing after construction until
        ''' InicializaRegistro runs, and GetSentenciaUpdate and UpdateRecord read its members, so it
        ''' must be set before either is called.
        ''' </summary>
        Private _RegistroOriginal As Registro
        Public Property RegistroOriginal() As Registro
            Get
                Return _RegistroOriginal
            End Get
            Set(ByVal Value As Registro)
                _RegistroOriginal = Value
            End Set
        End Property

#End Region

#Region "Constructores"

        ''' <summary>
        ''' Gives every field a starting value so a fresh object binds and compares predictably:
        ''' numbers start at zero, Registrados at False and both dates at Date.MinValue.
        ''' RegistroOriginal is left Nothing.
        ''' </summary>
        Sub New()

            Código = 0
            Sucursal = tcAplicación
            Orden = 0
            Clasificación = tcAplicación
            Artículo = tcAplicación
            Tipo = tcAplicación
            Giro = tcAplicación
            Registrados = False
            Porcentaje = Decimal.Zero
            FechaInicio = Date.MinValue
            FechaFinal = Date.MinValue

        End Sub

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Destino is ByRef and is replaced by a new instance, so the caller's variable ends up on
        ''' a separate object holding the same eleven field values. RegistroOriginal and event
        ''' handlers are not carried over to the copy.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)

            Destino = New Registro()
            With Destino
                .Código = Código
                .Sucursal = Sucursal
                .Orden = Orden
                .Clasificación = Clasificación
                .Artículo = Artículo
                .Tipo = Tipo
                .Giro = Giro
                .Registrados = Registrados
                .Porcentaje = Porcentaje
                .FechaInicio = FechaInicio
                .FechaFinal = FechaFinal
            End With

        End Sub

        Public Sub InicializaRegistro()

            ' Passing the RegistroOriginal property ByRef makes Visual Basic read it, let Clonar
            ' swap in the new copy, and then write that copy back through the setter. The snapshot
            ' therefore becomes an independent clone, and later edits to this object do not change
            ' it.
            Clonar(RegistroOriginal)

        End Sub

        ''' <summary>
        ''' Builds one grid column per field, in the same order as the default select lists. Código,
        ''' Orden, Registrados and Porcentaje are right aligned and formatted with tcEntero or
        ''' tcMoneda; the text and date fields are left aligned.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)

            Return New List(Of Columna)() From
                {
                    New Columna() With {.Texto = tcCódigo, .Campo = tcIdscCod, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = tcEntero},
                    New Columna() With {.Texto = tcSucursal, .Campo = tcIdscSuc, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = tcAplicación},
                    New Columna() With {.Texto = tcOrden, .Campo = tcIdscOrd, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = tcEntero},
                    New Columna() With {.Texto = tcClasificación, .Campo = tcIdscClf, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = tcAplicación},
                    New Columna() With {.Texto = tcArtículo, .Campo = tcIdscArt, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = tcAplicación},
                    New Columna() With {.Texto = tcTipo, .Campo = tcIdscTip, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = tcAplicación},
                    New Columna() With {.Texto = tcGiro, .Campo = tcIdscGir, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = tcAplicación},
                    New Columna() With {.Texto = tcRegistrados, .Campo = tcIdscReg, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = tcEntero},
                    New Columna() With {.Texto = tcPorcentaje, .Campo = tcIdscPor, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = tcMoneda},
                    New Columna() With {.Texto = tcFechaInicio, .Campo = tcIdscFchIni, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = tcAplicación},
                    New Columna() With {.Texto = tcFechaFinal, .Campo = tcIdscFchFin, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = tcAplicación}
                }

        End Function

        ''' <summary>
        ''' Binds the eleven field values of Objeto as named parameters, appending Sufijo to every
        ''' name. This lets two records share one command without name clashes, as UpdateRecord does
        ''' with the snapshot and the current values.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")

            With Objeto
                MySqlComando.Parameters.AddWithValue(tcpIdscCod & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(tcpIdscSuc & Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue(tcpIdscOrd & Sufijo, .Orden)
                MySqlComando.Parameters.AddWithValue(tcpIdscClf & Sufijo, .Clasificación)
                MySqlComando.Parameters.AddWithValue(tcpIdscArt & Sufijo, .Artículo)
                MySqlComando.Parameters.AddWithValue(tcpIdscTip & Sufijo, .Tipo)
                MySqlComando.Parameters.AddWithValue(tcpIdscGir & Sufijo, .Giro)
                MySqlComando.Parameters.AddWithValue(tcpIdscReg & Sufijo, .Registrados)
                MySqlComando.Parameters.AddWithValue(tcpIdscPor & Sufijo, .Porcentaje)
                ' Dates are sent as text formatted with tcFechaHoraMySQL rather than as Date
                ' values, so both date parameters follow that format.
                MySqlComando.Parameters.AddWithValue(tcpIdscFchIni & Sufijo, .FechaInicio.ToString(tcFechaHoraMySQL))
                MySqlComando.Parameters.AddWithValue(tcpIdscFchFin & Sufijo, .FechaFinal.ToString(tcFechaHoraMySQL))
            End With

        End Sub

        ''' <summary>
        ''' The default list names the eleven physical columns. It is framed by tcSelect and
        ''' tcRegistroDescuentos, then handed to Funciones.GetSentenciaSelect with the Parámetros
        ''' criteria and the MySQL server kind.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "idsc_cod,idsc_suc,idsc_ord,idsc_clf,idsc_art,idsc_tip,idsc_gir,idsc_reg,idsc_por,idsc_fch_ini,idsc_fch_fin",
                                                  Optional ByVal Parámetros As Parámetros = Nothing) As String

            Return Funciones.GetSentenciaSelect(tcSelect & ListaCampos & tcRegistroDescuentos, Parámetros, ServidoresEnum.MySql, True)

        End Function

        ''' <summary>
        ''' Works like GetSentenciaSelect, but the default list gives each column a readable alias
        ''' for the record search.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "idsc_cod AS Código,idsc_suc AS Sucursal,idsc_ord AS Orden,idsc_clf AS Clasificación,idsc_art AS Artículo,idsc_tip AS Tipo,idsc_gir AS Giro,idsc_reg AS Registrados,idsc_por AS Porcentaje,idsc_fch_ini AS FechaInicio,idsc_fch_fin AS FechaFinal",
                                                               Optional ByVal Parámetros As Parámetros = Nothing) As String

            Return Funciones.GetSentenciaSelect(tcSelect & ListaCamposForFindRecord & tcRegistroDescuentos, Parámetros, ServidoresEnum.MySql, True)

        End Function

        ''' <summary>
        ''' Uses the fixed tcSelectIdscGirReg text instead of a field list, with the same handling
        ''' of Parámetros.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String

            Return Funciones.GetSentenciaSelect(tcSelectIdscGirReg, Parámetros, ServidoresEnum.MySql, True)

        End Function

        Public Shared Function GetSentenciaInsert() As String

            ' Removes every tcSeparadorMayorIzquierdo occurrence from the table fragment before
            ' joining it to the insert text. AddRecord reads the command's scalar result as the
            ' new Código, so tcSentenciaInsert has to return that value.
            Return tcInsertInto &
                   tcRegistroDescuentos.Replace(tcSeparadorMayorIzquierdo, tcAplicación) &
                   tcSentenciaInsert

        End Function

        Public Shared Function GetSentenciaDelete() As String

            ' DeleteRecord binds the current field values, not the snapshot, to this text.
            Return tcDeleteRegistroDescuentos

        End Function

        Public Function GetSentenciaUpdate() As String

            ' Stays tcAplicación when no field differs from RegistroOriginal, and UpdateRecord
            ' treats that as nothing to save.
            Dim loSentenciaUpdate As String = tcAplicación

            If (Código <> RegistroOriginal.Código) OrElse
               (Sucursal <> RegistroOriginal.Sucursal) OrElse
               (Orden <> RegistroOriginal.Orden) OrElse
               (Clasificación <> RegistroOriginal.Clasificación) OrElse
               (Artículo <> RegistroOriginal.Artículo) OrElse
               (Tipo <> RegistroOriginal.Tipo) OrElse
               (Giro <> RegistroOriginal.Giro) OrElse
               (Registrados <> RegistroOriginal.Registrados) OrElse
               (Porcentaje <> RegistroOriginal.Porcentaje) OrElse
               (FechaInicio <> RegistroOriginal.FechaInicio) OrElse
               (FechaFinal <> RegistroOriginal.FechaFinal) Then

                ' One set expression is appended for each changed field, so unchanged columns
                ' never appear in the statement.
                loSentenciaUpdate = tcUpdateRegistroDescuentos
                If (Código <> RegistroOriginal.Código) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscCodSetExpr
                End If
                If (Sucursal <> RegistroOriginal.Sucursal) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscSucSetExpr
                End If
                If (Orden <> RegistroOriginal.Orden) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscOrdSetExpr
                End If
                If (Clasificación <> RegistroOriginal.Clasificación) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscClfSetExpr
                End If
                If (Artículo <> RegistroOriginal.Artículo) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscArtSetExpr
                End If
                If (Tipo <> RegistroOriginal.Tipo) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscTipSetExpr
                End If
                If (Giro <> RegistroOriginal.Giro) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscGirSetExpr
                End If
                If (Registrados <> RegistroOriginal.Registrados) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscRegSetExpr
                End If
                If (Porcentaje <> RegistroOriginal.Porcentaje) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscPorSetExpr
                End If
                If (FechaInicio <> RegistroOriginal.FechaInicio) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscFchIniSetExpr
                End If
                If (FechaFinal <> RegistroOriginal.FechaFinal) Then
                    loSentenciaUpdate = loSentenciaUpdate & tcIdscFchFinSetExpr
                End If

                ' Cuts the final character off the accumulated set expressions before
                ' tcSentenciaUpdate is appended. For example, if only Porcentaje changed, the
                ' result is tcUpdateRegistroDescuentos plus tcIdscPorSetExpr without its last
                ' character, followed by tcSentenciaUpdate.
                loSentenciaUpdate = loSentenciaUpdate.Substring(0, loSentenciaUpdate.Length - 1)
                loSentenciaUpdate = loSentenciaUpdate & tcSentenciaUpdate
            End If

            Return loSentenciaUpdate

        End Function

        ''' <summary>
        ''' Copies each row returned by the tcSelectAll query with Parámetros into this object and
        ''' refreshes the snapshot. With several rows the last one wins. The return value is the row
        ''' count, so 0 means nothing matched and the object kept its previous values.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(tcLeyendoRegistro)

            Dim Resultado As Integer = 0

            Dim loSentencia As String = GetSentenciaSelect(tcSelectAll, Parámetros)
            Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As MySqlCommand = New MySqlCommand(loSentencia, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing
            Try

                MySqlConexión.Open()

                ' CloseConnection makes closing the reader in Finally close the connection as
                ' well.
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                Do While MySqlLector.Read()
                    Me.FillRecordFromDataReader(MySqlLector)
                    ' The snapshot is refreshed after each row, so a later GetSentenciaUpdate
                    ' compares against what was just read.
                    Me.InicializaRegistro()
                    Resultado = Resultado + 1
                Loop

            Catch ex As MySqlException

                RaiseEvent EstatusChanged(tcError)

                Throw ex

            Catch ex As Exception

                RaiseEvent EstatusChanged(tcError)

                Throw ex

            Finally

                ' The reader is still Nothing if Open or ExecuteReader threw.
                If (Not MySqlLector Is Nothing) Then
                    MySqlLector.Close()
                End If

                If (Not MySqlComando Is Nothing) Then
                    MySqlComando.Dispose()
                End If

                If (Not MySqlConexión Is Nothing) Then
                    MySqlConexión.Dispose()
                End If
            End Try

            ' Skipped when an exception is rethrown, so in that case listeners see tcError as the
            ' last status.
            RaiseEvent EstatusChanged(tcAplicación)

            Return Resultado

        End Function

        ''' <summary>
        ''' A DBNull column leaves that field untouched, so it keeps the constructor default or the
        ''' value from a previously read row. Non-null values are converted with CType, which throws
        ''' if the stored value cannot convert to the field's type.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)

            If Not IsDBNull((DataReader(tcIdscCod))) Then : Código = CType(DataReader(tcIdscCod), Integer) : End If
            If Not IsDBNull((DataReader(tcIdscSuc))) Then : Sucursal = CType(DataReader(tcIdscSuc), String) : End If
            If Not IsDBNull((DataReader(tcIdscOrd))) Then : Orden = CType(DataReader(tcIdscOrd), Integer) : End If
            If Not IsDBNull((DataReader(tcIdscClf))) Then : Clasificación = CType(DataReader(tcIdscClf), String) : End If
            If Not IsDBNull((DataReader(tcIdscArt))) Then : Artículo = CType(DataReader(tcIdscArt), String) : End If
            If Not IsDBNull((DataReader(tcIdscTip))) Then : Tipo = CType(DataReader(tcIdscTip), String) : End If
            If Not IsDBNull((DataReader(tcIdscGir))) Then : Giro = CType(DataReader(tcIdscGir), String) : End If
            If Not IsDBNull((DataReader(tcIdscReg))) Then : Registrados = CType(DataReader(tcIdscReg), Boolean) : End If
            If Not IsDBNull((DataReader(tcIdscPor))) Then : Porcentaje = CType(DataReader(tcIdscPor), Decimal) : End If
            If Not IsDBNull((DataReader(tcIdscFchIni))) Then : FechaInicio = CType(DataReader(tcIdscFchIni), Date) : End If
            If Not IsDBNull((DataReader(tcIdscFchFin))) Then : FechaFinal = CType(DataReader(tcIdscFchFin), Date) : End If

        End Sub

        ''' <summary>
        ''' Inserts the current values in one transaction and returns 1 on success. The new Código
        ''' is written into this object before commit, and the snapshot is refreshed after it.
        ''' </summary>
        Public Function AddRecord() As Integer

            RaiseEvent EstatusChanged(tcAgregandoRegistro)

            Dim Resultado As Integer = 0

            Dim loSentencia As String = tcAplicación
            Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = New MySqlCommand(loSentencia, MySqlConexión, MySqlTransacción)
            Try

                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()
                loSentencia = GetSentenciaInsert()

                ' When GetSentenciaInsert yields tcAplicación, nothing is executed, the
                ' transaction is rolled back and 0 is returned.
                If (loSentencia <> tcAplicación) Then
                    MySqlComando.CommandText = loSentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me, tcAplicación)
                    ' ExecuteScalar gives the first column of the first row. A DBNull there makes
                    ' CType throw, which leads to the rollback in Catch.
                    Código = CType(MySqlComando.ExecuteScalar(), Integer)
                    Resultado = 1
                    MySqlTransacción.Commit()
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If

            Catch ex As MySqlException

                ' The transaction is Nothing when the failure happened in Open, before
                ' BeginTransaction.
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(tcError)

                Throw ex

            Catch ex As Exception

                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(tcError)

                Throw ex

            Finally

                If (Not MySqlComando Is Nothing) Then
                    MySqlComando.Dispose()
                End If

                If (Not MySqlTransacción Is Nothing) Then
                    MySqlTransacción.Dispose()
                End If

                If (Not MySqlConexión Is Nothing) Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(tcAplicación)

            Return Resultado

        End Function

        ''' <summary>
        ''' Returns the number of rows affected. The snapshot is refreshed only when that number is
        ''' above zero, so after a 0 result the next call builds the same statement against the same
        ''' original values.
        ''' </summary>
        Public Function UpdateRecord() As Integer

            RaiseEvent EstatusChanged(tcModificandoRegistro)

            Dim Resultado As Integer = 0

            Dim loSentencia As String = tcAplicación
            Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = New MySqlCommand(loSentencia, MySqlConexión, MySqlTransacción)
            Try

                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()
                loSentencia = GetSentenciaUpdate()

                ' With no changed fields there is no statement: the transaction is rolled back and
                ' 0 is returned.
                If (loSentencia <> tcAplicación) Then
                    MySqlComando.CommandText = loSentencia
                    MySqlComando.Parameters.Clear()
                    ' All original values are bound under the tcSufijoCriterio names and all
                    ' current values under the plain names. Both full sets are bound, even though
                    ' the statement sets only the changed columns.
                    AddParámetros(MySqlComando, RegistroOriginal, tcSufijoCriterio)
                    AddParámetros(MySqlComando, Me, tcAplicación)
                    Resultado = MySqlComando.ExecuteNonQuery()
                    ' Commit happens even when no row was affected.
                    MySqlTransacción.Commit()
                    If (Resultado > 0) Then
                        Me.InicializaRegistro()
                    End If
                Else
                    MySqlTransacción.Rollback()
                End If

            Catch ex As MySqlException

                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(tcError)

                Throw ex

            Catch ex As Exception

                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(tcError)

                Throw ex

            Finally

                If (Not MySqlComando Is Nothing) Then
                    MySqlComando.Dispose()
                End If

                If (Not MySqlTransacción Is Nothing) Then
                    MySqlTransacción.Dispose()
                End If

                If (Not MySqlConexión Is Nothing) Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(tcAplicación)

            Return Resultado

        End Function

        ''' <summary>
        ''' Uses the current field values as parameters and returns the affected row count. Neither
        ''' the object nor its snapshot is changed afterwards.
        ''' </summary>
        Public Function DeleteRecord() As Integer

            RaiseEvent EstatusChanged(tcEliminandoRegistro)

            Dim Resultado As Integer = 0

            Dim loSentencia As String = GetSentenciaDelete()
            ' When GetSentenciaDelete yields tcAplicación, no connection is opened and 0 is
            ' returned.
            If (loSentencia <> tcAplicación) Then
                Dim MySqlConexión As MySqlConnection = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = New MySqlCommand(loSentencia, MySqlConexión, MySqlTransacción)
                ' Parameters are bound before the connection opens, so any error here occurs
                ' outside the Try and does not raise tcError.
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me, tcAplicación)
                Try

                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    Resultado = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()

                Catch ex As MySqlException

                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If

                    RaiseEvent EstatusChanged(tcError)

                    Throw ex

                Catch ex As Exception

                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If

                    RaiseEvent EstatusChanged(tcError)

                    Throw ex

                Finally

                    If (Not MySqlComando Is Nothing) Then
                        MySqlComando.Dispose()
                    End If

                    If (Not MySqlTransacción Is Nothing) Then
                        MySqlTransacción.Dispose()
                    End If

                    If (Not MySqlConexión Is Nothing) Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If

            ' Raised whether or not a delete ran, unless an exception was rethrown.
            RaiseEvent EstatusChanged(tcAplicación)

            Return Resultado

        End Function

#End Region

    End Class
End Namespace
