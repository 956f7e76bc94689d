' Loads and saves the full list of sales movement types as Registro objects. FillRecords empties
' the list and refills it from one SELECT, taking a snapshot of each row into RegistroOriginal.
' UpdateRecords later compares each item with that snapshot, writes only the changed ones inside
' one transaction, and takes a new snapshot after commit. FillRecords, or InicializaRegistro on
' every added item, must therefore run before UpdateRecords. Both methods report progress through
' EstatusChanged and rethrow any failure after raising the error status.
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Ventas.Configuración.Movimientos
    Public Class Colección
        Inherits List(Of Registro)
        Public Event EstatusChanged(ByVal Estatus As String)

#Region " Procedimientos de Llenado de la Colección "

        ''' <summary>
        ''' Returns the number of rows loaded, which equals Count afterwards; Parámetros is handed
        ''' to the SELECT builder and may be Nothing. The list is cleared first, so a load that
        ''' fails partway leaves it empty or holding only the rows read before the error.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.AbriendoTabla)
            Dim Registros As Integer = 0
            Me.Clear()
            Dim Sentencia As String = Registro.GetSentenciaSelect(DatosCompartidos.ListaCampos, Parámetros)

            ' Abrimos la Conexión
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)

            ' Creamos el Comando
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)

            ' Declared outside the Try so that Finally can close it even when ExecuteReader throws
            ' before assigning it.
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try
                Dim Registro As Registro
                MySqlConexión.Open()
                ' CloseConnection makes closing the reader also close the connection; the
                ' connection is still disposed in Finally.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlDataReader.Read
                    Registro = New Registro
                    Registro.FillRecordFromDataReader(MySqlDataReader)
                    ' The snapshot is taken right after filling, so a freshly loaded item reports
                    ' no changes when GetSentenciaUpdate compares it.
                    Registro.InicializaRegistro()
                    Me.Add(Registro)
                Loop
                Registros = Me.Count
            Catch ex As MySql.Data.MySqlClient.MySqlException
                ' Because the exception is rethrown here, the success status near the end of the
                ' method is never raised after a failure.
                RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.ErrorAlAbrirTabla)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.ErrorAlAbrirTabla)
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.TablaAbiertaConÉxito)
            Return Registros
        End Function

#End Region

#Region " Procedimientos de Actualización de los Registros en la Colección "

        ''' <summary>
        ''' Returns the summed row counts of the movement UPDATEs and folio UPDATEs executed. With
        ''' an empty list no connection is opened, 0 is returned, and the success status is still
        ''' raised.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.ActualizandoTabla)
            Dim AfectedRecords As Integer = 0
            ' Starts as the no-change marker that GetSentenciaUpdate returns; it serves only as
            ' placeholder command text and is replaced before each execution.
            Dim Sentencia As String = DatosCompartidos.EstatusEnum.TablaActualizadaConÉxito
            If Me.Count > 0 Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    ' All statements share one transaction, so edits to several movement types and
                    ' their folios are committed or discarded together.
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                    Dim UpdatedRecords As Boolean = False
                    For Each Registro As Registro In Me
                        Sentencia = Registro.GetSentenciaUpdate()
                        ' Any text other than the no-change marker is a real UPDATE. Parameters
                        ' are cleared first because the same command is reused for every record,
                        ' and both the original and current value sets are added under different
                        ' suffixes.
                        If Sentencia <> DatosCompartidos.EstatusEnum.TablaActualizadaConÉxito Then
                            ' Como al menos Hay un registro que ha sido actualizado, iniciamos la transacción
                            UpdatedRecords = True
                            ' Limpiamos los Parámetros del Comando
                            MySqlComando.Parameters.Clear()
                            ' Añadimos los Parámetros, Actuales y los Originales
                            Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, EstatusEnum.ValorOriginalCapturado)
                            Registro.AddParámetros(MySqlComando, Registro, DatosCompartidos.EstatusEnum.TablaActualizadaConÉxito)
                            ' Asignamos la Sentencia a Ejecutar
                            MySqlComando.CommandText = Sentencia
                            ' Ejecutamos el Comando
                            AfectedRecords += MySqlComando.ExecuteNonQuery
                        End If
                        ' Folio is not part of the movement UPDATE, so a changed Folio is written
                        ' separately to the folios record keyed by working branch, sales module
                        ' and this movement's Código. CShort throws OverflowException if Código is
                        ' outside the Int16 range, which rolls everything back.
                        If Registro.Folio <> Registro.RegistroOriginal.Folio Then
                            UpdatedRecords = True
                            ' Sólo actualizamos el número de folio en este módulo, para afectar el nodo del árbol de las ventas
                            Dim RegistroFolios As New ZenriTor.JALRINIX.Database.Módulos.Comunes.Folios.Registro With {.Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código, .Módulo = Constantes.MóduloVentas, .Movimiento = CShort(Registro.Código), .Siguiente = Registro.Folio}
                            RegistroFolios.InicializaRegistro()
                            ' Sets the snapshot's Siguiente to the default value, so the
                            ' original-value parameters carry that default instead of a copy of
                            ' the new folio.
                            RegistroFolios.RegistroOriginal.Siguiente = EstatusEnum.DefaultValue
                            MySqlComando.CommandText = Comunes.Folios.Registro.GetSentenciaUpdate()
                            MySqlComando.Parameters.Clear()
                            Comunes.Folios.Registro.AddParámetros(MySqlComando, RegistroFolios.RegistroOriginal, EstatusEnum.ValorOriginalCapturado)
                            Comunes.Folios.Registro.AddParámetros(MySqlComando, RegistroFolios, EstatusEnum.TablaActualizadaConÉxito)
                            Dim FilasFolio As Integer = MySqlComando.ExecuteNonQuery
                            AfectedRecords += FilasFolio
                            ' Zero rows means the folio UPDATE matched nothing, so an INSERT runs
                            ' with the parameters already on the command. The row count of that
                            ' INSERT is not added to the total.
                            If FilasFolio = 0 Then
                                Sentencia = Comunes.Folios.Registro.GetSentenciaInsert()
                                MySqlComando.CommandText = Sentencia
                                MySqlComando.ExecuteNonQuery()
                            End If
                        End If
                    Next
                    ' When nothing changed, rolling back just ends the empty transaction. After a
                    ' commit every item gets a new snapshot, so a second call with no edits
                    ' executes no statements.
                    If UpdatedRecords = True Then
                        MySqlTransacción.Commit()
                        For Each Registro As Registro In Me
                            Registro.InicializaRegistro()
                        Next
                    Else
                        MySqlTransacción.Rollback()
                    End If
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    ' The transaction is still Nothing if Open or BeginTransaction failed, hence
                    ' the check before rolling back.
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.ErrorAlActualizarTabla)
                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.ErrorAlActualizarTabla)
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If
            RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.TablaActualizadaConÉxito)
            Return AfectedRecords
        End Function

#End Region

    End Class
End Namespace
