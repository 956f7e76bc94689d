' Reads, checks and writes per-branch stock rows (branch, article, minimum, maximum, on-hand
' quantity and days to guarantee) held in a MySQL table. Estructura holds the column lists and the
' six values, Registro adds loading, change tracking and saving, and Colección loads many rows
' into a list or a DataTable. Each loaded Registro snapshots itself into RegistroOriginal through
' InicializaRegistro, and that snapshot is what GetSentenciaUpdate compares against and what
' UpdateRecord binds as the WHERE values. The ValidarExistencia overloads decide whether a
' quantity can be served from the working branch, looking at other branches when blocked stock
' gets in the way.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Contabilidad
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Inventarios.Existencias

    ''' <summary>
    ''' List of stock rows filled from the database. Every row it loads is already snapshotted, so
    ''' each can be changed and saved on its own through UpdateRecord.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

        ''' <summary>
        ''' Raised with a start, error or finish status string around each fill.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Returns how many rows were loaded. On failure the error status is raised and the
        ''' exception rethrown, so the finish status only follows a successful read.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(EstatusFillRecordsInicio)

            Dim RecordsCount As Integer = 0
            ' The list is emptied before the query runs, so a failed fill never keeps rows from an
            ' earlier call, though rows read before the failure stay in the list.
            Clear()

            ' Selects the six columns of ListaCampos, which are the ones FillRecordFromDataReader
            ' reads by name.
            Dim Sentencia As String = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()
                ' CloseConnection makes closing the reader also close the connection; the Finally
                ' block still disposes both objects.
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlLector.Read()
                    Dim Registro As New Registro()
                    Registro.FillRecordFromDataReader(MySqlLector)
                    ' Snapshot each row right after loading so a later UpdateRecord on it has a
                    ' baseline to compare against.
                    Registro.InicializaRegistro()

                    Add(Registro)
                End While
                RecordsCount = Count
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(EstatusFillRecordsError)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusFillRecordsError)
                Throw ex
            Finally
                If MySqlLector IsNot Nothing Then MySqlLector.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(EstatusFillRecordsFin)
            Return RecordsCount
        End Function

        ''' <summary>
        ''' Loads rows into a DataTable with the aliased, IFNULL-wrapped report columns, for display
        ''' rather than editing. The error and finish statuses follow the same rules as FillRecords.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(EstatusFillRecordsInicio)

            Dim Tabla As New DataTable

            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForReports, Parámetros)
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' DataTable.Load consumes the whole reader and builds its columns from the alias
                ' names in the select list.
                Tabla.Load(MySqlLector)
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(EstatusFillRecordsError)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusFillRecordsError)
                Throw ex
            Finally
                If MySqlLector IsNot Nothing Then MySqlLector.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(EstatusFillRecordsFin)
            Return Tabla
        End Function
    End Class

    ''' <summary>
    ''' Column lists and values for one stock row. ListaCampos keeps the order branch, article,
    ''' minimum, maximum, on hand, days to guarantee.
    ''' </summary>
    Public Class Estructura
        Public Const TableName As String = "invexi"

        Public Const ListaCampos As String = "iexi_suc,iexi_art,iexi_min,iexi_max,iexi_exi,iexi_dia_gar"
        ''' <summary>
        ''' IFNULL turns missing minimum, maximum and on-hand values into 0. In the report list the
        ''' days column is not wrapped and can still come back null.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "IFNULL(iexi_min,0) AS ExistenciaMínima,IFNULL(iexi_max,0) AS ExistenciaMáxima,IFNULL(iexi_exi,0) AS ExistenciaUC"
        Public Const ListaCamposForReports As String = "IFNULL(iexi_min,0) AS Sucursal_ExistenciaMínima,IFNULL(iexi_max,0) AS Sucursal_ExistenciaMáxima,IFNULL(iexi_exi,0) AS Sucursal_ExistenciaUC,iexi_dia_gar AS Sucursal_DíasAGarantizar"

        ''' <summary>
        ''' The WithAlias variants carry the literal token [Alias] before each column and inside
        ''' each result name.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].iexi_suc,[Alias].iexi_art,[Alias].iexi_min,[Alias].iexi_max,[Alias].iexi_exi,[Alias].iexi_dia_gar"
        Public Const ListaCamposForFindRecordWithAlias As String = "IFNULL([Alias].iexi_min,0) AS [Alias]_ExistenciaMínima,IFNULL([Alias].iexi_max,0) AS [Alias]_ExistenciaMáxima,IFNULL([Alias].iexi_exi,0) AS [Alias]_ExistenciaUC"
        Public Const ListaCamposForReportsWithAlias As String = "IFNULL([Alias].iexi_min,0) AS [Alias]_Sucursal_ExistenciaMínima,IFNULL([Alias].iexi_max,0) AS [Alias]_Sucursal_ExistenciaMáxima,IFNULL([Alias].iexi_exi,0) AS [Alias]_Sucursal_ExistenciaUC,[Alias].iexi_dia_gar AS [Alias]_Sucursal_DíasAGarantizar"

        Public Property Sucursal As String
        Public Property Artículo As String
        Public Property ExistenciaMínima As Decimal
        Public Property ExistenciaMáxima As Decimal
        Public Property Existencia As Decimal
        ''' <summary>
        ''' Read as UInt16, so a stored value outside 0 to 65535 makes the conversion in
        ''' FillRecordFromDataReader throw.
        ''' </summary>
        Public Property DíasAGarantizar As UInt16
    End Class

    Public Class Registro
        Inherits Estructura

        ''' <summary>
        ''' Nothing is treated as an empty string before escaping, so the value can be placed inside
        ''' the double-quoted literals of the WHERE texts below.
        ''' </summary>
        Private Shared Function EscaparValor(ByVal Valor As String) As String
            Return MySqlHelper.EscapeString(If(Valor, String.Empty))
        End Function

        ''' <summary>
        ''' Looks the article up by code and hands it to the overload below. Any database or other
        ''' exception is swallowed, so a lookup failure reads as False, just like too little stock.
        ''' </summary>
        Public Shared Function ValidarExistencia(ByVal Artículo As String,
                                                 ByVal Cantidad As Double,
                                                 Optional ByVal RevisarBloqueados As Boolean = True) As Boolean
            Dim Resultado As Boolean = False

            Dim Registro As New Artículos.Registro

            Try
                Registro.FillRecord(New Parámetros With {
                                        .Where = KsqlArtículos.Código & "=""" & EscaparValor(Artículo) & """"}, 1)
                If Registro IsNot Nothing Then Resultado = ValidarExistencia(Registro, Cantidad, RevisarBloqueados)
            Catch ex As MySqlException

            Catch ex As Exception

            End Try
            Return Resultado
        End Function

        ''' <summary>
        ''' Checks stock in the working branch first. Example: on hand 10, quantity 4, blocked 3
        ''' gives 10 &gt;= 7, so True. With on hand 5 the branch covers 4 but not 4 + 3, so the rows
        ''' for this article in every branch are summed: 5 + 6 = 11 &gt;= 7, so True. With
        ''' RevisarBloqueados off, or nothing blocked, on hand &gt;= quantity is enough. Exceptions
        ''' yield False.
        ''' </summary>
        Public Shared Function ValidarExistencia(ByVal Artículo As Artículos.Registro,
                                                 ByVal Cantidad As Double,
                                                 Optional ByVal RevisarBloqueados As Boolean = True) As Boolean
            Dim Resultado As Boolean = False

            Dim Registros As New Colección
            Dim Registro As New Registro

            Try
                ' Filters on both the working branch code and the article code. When no row
                ' matches, Existencia keeps the constructor's 0.
                Registro.FillRecord(New Parámetros With {
                                        .Where = KsqlSucursales.Código & "=""" & EscaparValor(EstructuraGlobal.SucursalDeTrabajo.Código) & """ AND " & KsqlArtículos.Código & "=""" & EscaparValor(Artículo.Código) & """"})

                If Registro IsNot Nothing AndAlso Registro.Existencia >= Cantidad Then
                    If RevisarBloqueados AndAlso Artículo.ExistenciaBloqueada > 0 Then
                        If Registro.Existencia >= Cantidad + Artículo.ExistenciaBloqueada Then
                            Resultado = True
                        Else
                            ' This filter uses only the article code, so the total below covers
                            ' the working branch and all other branches.
                            Registros.FillRecords(New Parámetros With {
                                                    .Where = KsqlInventarioExistenciaArtículo & "=""" & EscaparValor(Artículo.Código) & """"
                                                })

                            Dim ExistenciaTotal As Double = 0

                            For Each Unidad As Registro In Registros
                                ExistenciaTotal += Unidad.Existencia
                            Next

                            Resultado = (ExistenciaTotal >= Cantidad + Artículo.ExistenciaBloqueada)
                        End If
                    Else
                        Resultado = True
                    End If
                End If
            Catch ex As MySqlException

            Catch ex As Exception

            End Try
            Return Resultado
        End Function

        ''' <summary>
        ''' Raised around FillRecord and UpdateRecord.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Snapshot of the last loaded or saved values. GetSentenciaUpdate and UpdateRecord read
        ''' its fields, so it must be set through InicializaRegistro before either runs.
        ''' </summary>
        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' Defaults give empty codes and zero quantities. FillRecordFromDataReader keeps them for
        ''' any column that is null.
        ''' </summary>
        Public Sub New()
            Sucursal = String.Empty
            Artículo = String.Empty
            ExistenciaMínima = 0
            ExistenciaMáxima = 0
            Existencia = 0
            DíasAGarantizar = 0
        End Sub

        ''' <summary>
        ''' Replaces the caller's reference with a new Registro holding copies of the six values.
        ''' RegistroOriginal and event handlers are not copied.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Sucursal = Sucursal
                .Artículo = Artículo
                .ExistenciaMínima = ExistenciaMínima
                .ExistenciaMáxima = ExistenciaMáxima
                .Existencia = Existencia
                .DíasAGarantizar = DíasAGarantizar
            End With
        End Sub

        ''' <summary>
        ''' Makes the current values the new baseline, so right afterwards GetSentenciaUpdate finds
        ''' no change.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Six grid columns for the search view: the two codes left-aligned with the null mask, the
        ''' quantities right-aligned with the units mask, and the days right-aligned without
        ''' decimals.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
            Return New List(Of Columna) From {
                   New Columna With {.Texto = KtituloCódigoSucursal,
                                     .Campo = KsqlInventarioExistenciaSucursal,
                                     .Alineación = AlineaciónColumnaEnum.Izquierda,
                                     .Formato = KrMascaraNulos},
                   New Columna With {.Texto = KtituloCódigoArtículo,
                                     .Campo = KsqlInventarioExistenciaArtículo,
                                     .Alineación = AlineaciónColumnaEnum.Izquierda,
                                     .Formato = KrMascaraNulos},
                   New Columna With {.Texto = KtituloExistenciaMínima,
                                     .Campo = KsqlInventarioExistenciaMínima,
                                     .Alineación = AlineaciónColumnaEnum.Derecha,
                                     .Formato = KrMascaraUnidades},
                   New Columna With {.Texto = KtituloExistenciaMáxima,
                                     .Campo = KsqlInventarioExistenciaMáxima,
                                     .Alineación = AlineaciónColumnaEnum.Derecha,
                                     .Formato = KrMascaraUnidades},
                   New Columna With {.Texto = KtituloExistencia,
                                     .Campo = KsqlInventarioExistencia,
                                     .Alineación = AlineaciónColumnaEnum.Derecha,
                                     .Formato = KrMascaraUnidades},
                   New Columna With {.Texto = KtituloDíasAGarantizar,
                                     .Campo = KsqlInventarioExistenciaDíasAGarantizar,
                                     .Alineación = AlineaciónColumnaEnum.Derecha,
                                     .Formato = KrMascaraUnidadesSinDecimales}
                           }
        End Function

        ''' <summary>
        ''' Binds the six values under the Kpi names plus Sufijo. Different suffixes let the
        ''' original values for the WHERE and the current values for the assignments live on the
        ''' same command.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand,
                                        ByVal Objeto As Registro,
                                        Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(KpiSucursal & Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue(KpiArtículo & Sufijo, .Artículo)
                MySqlComando.Parameters.AddWithValue(KpiInventarioExistenciaMínima & Sufijo, .ExistenciaMínima)
                MySqlComando.Parameters.AddWithValue(KpiInventarioExistenciaMáxima & Sufijo, .ExistenciaMáxima)
                MySqlComando.Parameters.AddWithValue(KpiInventarioExistencia & Sufijo, .Existencia)
                MySqlComando.Parameters.AddWithValue(KpiInventarioExistenciaDíasAGarantizar & Sufijo, .DíasAGarantizar)
            End With
        End Sub

#Region "Database Access"
        ''' <summary>
        ''' Wraps the column list between Kcl and Kcr and leaves the rest of the statement to
        ''' Funciones.GetSentenciaSelect for the local server.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos,
                                                  Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(
                Kcl & ListaCampos & Kcr, Parámetros, ServidoresEnum.Local, True
            )
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord,
                                                               Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(
                Kcl & ListaCamposForFindRecord & Kcr, Parámetros, ServidoresEnum.Local, True
            )
        End Function

        ''' <summary>
        ''' Uses the fixed ClausulaSelectForReports and takes no column list.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Funciones.GetSentenciaSelect(ClausulaSelectForReports, Parámetros, ServidoresEnum.Local, True)
        End Function

        Public Shared Function GetSentenciaInsert() As String
            Return ClausulaInsert
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return ClausulaDelete
        End Function

        ''' <summary>
        ''' Returns the sentinel EstatusValoresNulos when nothing differs from RegistroOriginal;
        ''' UpdateRecord tests for it to skip the write. Otherwise only changed fields get an
        ''' assignment. Example: if only Existencia changed, the text is ClausulaUpdate plus
        ''' KsqlExistenciaAsignado, minus its last character, plus ClausulaWhereUpdate.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim Resultado As String = EstatusValoresNulos
            If Sucursal <> RegistroOriginal.Sucursal OrElse
               Artículo <> RegistroOriginal.Artículo OrElse
               ExistenciaMínima <> RegistroOriginal.ExistenciaMínima OrElse
               ExistenciaMáxima <> RegistroOriginal.ExistenciaMáxima OrElse
               Existencia <> RegistroOriginal.Existencia OrElse
               DíasAGarantizar <> RegistroOriginal.DíasAGarantizar Then

                Resultado = ClausulaUpdate
                If Sucursal <> RegistroOriginal.Sucursal Then Resultado &= KsqlSucursalesAsignado
                If Artículo <> RegistroOriginal.Artículo Then Resultado &= KsqlArtículoAsignado
                If ExistenciaMínima <> RegistroOriginal.ExistenciaMínima Then Resultado &= KsqlExistenciaMínimaAsignado
                If ExistenciaMáxima <> RegistroOriginal.ExistenciaMáxima Then Resultado &= KsqlExistenciaMáximaAsignado
                If Existencia <> RegistroOriginal.Existencia Then Resultado &= KsqlExistenciaAsignado
                If DíasAGarantizar <> RegistroOriginal.DíasAGarantizar Then Resultado &= KsqlDíasAGarantizarAsignado
                ' Removes the last character of the assembled assignments before the WHERE clause
                ' is appended.
                Resultado = Resultado.Substring(0, Resultado.Length - 1)
                Resultado &= ClausulaWhereUpdate
            End If
            Return Resultado
        End Function

        Public Shared Function GetSentenciaUpdateExistencia() As String
            Return ClausulaUpdateExistencia
        End Function

        ''' <summary>
        ''' Loads the matching rows into this object and returns their count. Each row overwrites
        ''' the fields, so with several matches the last row read wins, and each one resets the
        ''' snapshot.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(EstatusFillRecordInicio)
            Dim RecordsCount As Integer = 0

            ' ListaCampos here is the inherited constant, the same six columns that
            ' FillRecordFromDataReader expects.
            Dim Sentencia As String = GetSentenciaSelect(ListaCampos, Parámetros)
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlLector.Read()
                    FillRecordFromDataReader(MySqlLector)
                    ' Snapshot after each row so the baseline always matches the values that end
                    ' up in the fields.
                    InicializaRegistro()
                    RecordsCount += 1
                End While
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(EstatusFillRecordError)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusFillRecordError)
                Throw ex
            Finally
                If MySqlLector IsNot Nothing Then MySqlLector.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(EstatusFillRecordFin)
            Return RecordsCount
        End Function

        ''' <summary>
        ''' Reads the six columns by their Ki names. A null column leaves the current value in
        ''' place, so an object reused across rows keeps the earlier value for it.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            If Not IsDBNull(DataReader(KiSucursal)) Then _
                Sucursal = CType(DataReader(KiSucursal), String)
            If Not IsDBNull(DataReader(KiArtículo)) Then _
                Artículo = CType(DataReader(KiArtículo), String)
            If Not IsDBNull(DataReader(KiInventarioExistenciaMínima)) Then _
                ExistenciaMínima = CType(DataReader(KiInventarioExistenciaMínima), Decimal)
            If Not IsDBNull(DataReader(KiInventarioExistenciaMáxima)) Then _
                ExistenciaMáxima = CType(DataReader(KiInventarioExistenciaMáxima), Decimal)
            If Not IsDBNull(DataReader(KiInventarioExistencia)) Then _
                Existencia = CType(DataReader(KiInventarioExistencia), Decimal)
            If Not IsDBNull(DataReader(KiInventarioExistenciaDíasAGarantizar)) Then _
                DíasAGarantizar = CType(DataReader(KiInventarioExistenciaDíasAGarantizar), UInt16)
        End Sub

        ''' <summary>
        ''' Saves pending changes inside a transaction and returns the affected row count. It
        ''' returns 0 without writing when nothing changed.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(EstatusUpdateRecordInicio)

            Dim RecordsAffected As Integer = 0
            Dim Sentencia As String = EstatusValoresNulos

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaUpdate()
                If Sentencia <> EstatusValoresNulos Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()

                    ' The original values, with the WHERE suffix, pick the row to change. The
                    ' current values fill the assignments.
                    AddParámetros(MySqlComando, RegistroOriginal, EstructuraGlobal.PrefijoWhere)
                    AddParámetros(MySqlComando, Me, EstatusValoresNulos)

                    RecordsAffected = MySqlComando.ExecuteNonQuery()

                    ' When the update touches no row, the same bound parameters feed the insert,
                    ' so a missing row gets created instead.
                    If RecordsAffected = 0 Then
                        Sentencia = GetSentenciaInsert()
                        MySqlComando.CommandText = Sentencia
                        RecordsAffected = MySqlComando.ExecuteNonQuery()
                    End If
                    MySqlTransacción.Commit()

                    ' After the commit the saved values become the new baseline, so saving again
                    ' without edits writes nothing.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySqlException
                ' Undo the work begun in this call before rethrowing. The transaction is Nothing
                ' if the failure came before BeginTransaction.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(EstatusUpdateRecordError)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(EstatusUpdateRecordError)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(EstatusUpdateRecordFin)
            Return RecordsAffected
        End Function
#End Region

    End Class

End Namespace
