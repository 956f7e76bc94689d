' Loads the bank movement types of the working branch into an in-memory list and writes edits
' back. FillRecords clears the list and runs one SELECT built by Registro.GetSentenciaSelect. It
' adds one Registro per row and calls InicializaRegistro on each, so each record's
' RegistroOriginal snapshot matches what was read. UpdateRecords later compares each record with
' that snapshot. Changed columns go to the movements table and a changed Folio goes to the shared
' folios table, all inside one transaction. EstatusChanged reports the start, an error or the end
' of each call.
Namespace Database.Módulos.Bancos.Configuración.Movimientos
    Public Class Colección : Inherits List(Of Registro)

        Public Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' Returns the number of rows loaded. This equals Count after the loop because the list is
        ''' cleared first.
        ''' </summary>
        Public Function FillRecords(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Dim SentenciaSQL As String
            Dim MySqlConexión As MySql.Data.MySqlClient.MySqlConnection
            Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader

            RaiseEvent EstatusChanged(Constantes.MsgLeyendoDatosDeTablas)

            FillRecords = 0

            ' Clearing happens before the query, so a failure part way through leaves only the
            ' rows read up to that point.
            Clear()

            'Leer el objeto Parametros y obtener la clausula Where para la sentencia Select.
            SentenciaSQL = Registro.GetSentenciaSelect(Constantes.ListaCampos, Parámetros)

            MySqlConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, MySqlConexión)
            ' Parámetros feeds both the statement text built above and the command values added
            ' here, so both must use the same object.
            ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)
            MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()

                ' CloseConnection makes closing the reader also close the connection; the Finally
                ' block still disposes the command and the connection.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlDataReader.Read()
                    '..Construye un objeto 'Registro' con los datos del registro leido..
                    Dim Registro As New Registro

                    Registro.FillRecordFromDataReader(MySqlDataReader)
                    ' Each record takes its snapshot right after loading, so a record that is
                    ' never edited produces no UPDATE later.
                    Registro.InicializaRegistro()

                    Add(Registro)
                End While

                '..Regresar la cantidad de registros encontrados..
                FillRecords = Count

            Catch ErrorSQL As MySql.Data.MySqlClient.MySqlException
                ' Errors raise the error status and are rethrown, so the final success status at
                ' the end is not raised.
                RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                Throw ErrorSQL
            Catch Excepcion As Exception
                RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                Throw Excepcion
            Finally
                If Not MySqlDataReader Is Nothing Then MySqlDataReader.Close()
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(Constantes.MsgFinalizaSinError)
        End Function

        ''' <summary>
        ''' Returns the rows affected by the movement UPDATEs plus those affected by the folio
        ''' UPDATEs; rows added by the fallback folio INSERT are not counted. Example: take three
        ''' records, one with a new Nombre whose UPDATE matches one row and one with a new Folio
        ''' whose folios row is missing. The result is 1 + 0 = 1, although two statements changed
        ''' data. With an empty list no connection is opened and 0 is returned.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            'Regresar la cantidad de registros actualizados
            RaiseEvent EstatusChanged(Constantes.MsgActualizandoTablas)

            UpdateRecords = 0

            Dim SentenciaSQL As String = Constantes.VACIO

            If Count > 0 Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing

                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    ' One command object is reused for every statement, so its parameters are
                    ' cleared before each use; parameter names repeat from record to record.
                    MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)

                    Dim Actualizado As Boolean = False

                    For Each Registro As Registro In Me
                        SentenciaSQL = Registro.GetSentenciaUpdate()

                        If SentenciaSQL <> Constantes.VACIO Then
                            Actualizado = True

                            MySqlComando.Parameters.Clear()
                            ' Original values are bound with the ValorOriginal suffix for the
                            ' WHERE clause, so a record whose Código was changed is still found by
                            ' its old code.
                            Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, Constantes.ValorOriginal)
                            Registro.AddParámetros(MySqlComando, Registro)
                            MySqlComando.CommandText = SentenciaSQL

                            UpdateRecords += MySqlComando.ExecuteNonQuery()
                        End If

                        ' Folio takes no part in GetSentenciaUpdate. A change to it is stored
                        ' instead in the folios row for this branch, the bank module and the
                        ' movement's current Código, with Siguiente set to the new folio.
                        If Registro.Folio <> Registro.RegistroOriginal.Folio Then
                            Actualizado = True

                            Dim RegistroFolio As New ZenriTor.JALRINIX.Database.Módulos.Comunes.Folios.Registro With {
                                .Sucursal = ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código,
                                .Módulo = ZenriTor.JALRINIX.Módulos.Constantes.MóduloBancos,
                                .Movimiento = Registro.Código,
                                .Siguiente = Registro.Folio
                            }

                            RegistroFolio.InicializaRegistro()
                            ' The snapshot's Siguiente is replaced with
                            ' Constantes.FolioNoAsignado, so the parameters bound with the
                            ' ValorOriginal suffix carry that value rather than the new folio.
                            RegistroFolio.RegistroOriginal.Siguiente = Constantes.FolioNoAsignado

                            MySqlComando.CommandText = ZenriTor.JALRINIX.Database.Módulos.Comunes.Folios.Registro.GetSentenciaUpdate()
                            MySqlComando.Parameters.Clear()
                            ZenriTor.JALRINIX.Database.Módulos.Comunes.Folios.Registro.AddParámetros(MySqlComando, RegistroFolio.RegistroOriginal, Constantes.ValorOriginal)
                            ZenriTor.JALRINIX.Database.Módulos.Comunes.Folios.Registro.AddParámetros(MySqlComando, RegistroFolio)

                            Dim FilasAfectadas As Integer = MySqlComando.ExecuteNonQuery()

                            UpdateRecords += FilasAfectadas

                            ' Zero affected rows is taken to mean the folios row is missing. The
                            ' INSERT reuses the parameters already bound for the UPDATE.
                            If FilasAfectadas = 0 Then
                                '..Es posible que el registro en la tabla folios no exista, en esta situación hay que crearlo.
                                SentenciaSQL = ZenriTor.JALRINIX.Database.Módulos.Comunes.Folios.Registro.GetSentenciaInsert()
                                MySqlComando.CommandText = SentenciaSQL
                                MySqlComando.ExecuteNonQuery()
                            End If
                        End If
                    Next

                    ' Commit happens only if at least one statement was issued; otherwise the
                    ' empty transaction is rolled back. Snapshots are refreshed only after commit,
                    ' so after a failure each record still shows its pending changes.
                    If Actualizado Then
                        MySqlTransacción.Commit()

                        'Inicializando el objeto registro
                        For Each Registro As Registro In Me
                            Registro.InicializaRegistro()
                        Next
                    Else
                        MySqlTransacción.Rollback()
                    End If
                Catch ErrorSQL As MySql.Data.MySqlClient.MySqlException
                    ' Any failure rolls back every statement of this call, including updates
                    ' already run for earlier records.
                    If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                    Throw ErrorSQL
                Catch Excepcion As Exception
                    If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                    Throw Excepcion
                Finally
                    If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                    If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            ' Also reached when the list is empty and nothing was written.
            RaiseEvent EstatusChanged(Constantes.MsgFinalizaSinError)
        End Function


    End Class
End Namespace
