' Loads the purchase movement configuration records into this list and saves their edits back as a
' batch. FillRecords replaces the contents with the rows the query returns, and gives each record
' a RegistroOriginal snapshot of its loaded values. UpdateRecords compares each record with its
' snapshot, then writes the changed columns and any changed folio inside one transaction. It
' refreshes the snapshots only after the commit. Records must have a snapshot before UpdateRecords
' runs, because GetSentenciaUpdate and the folio check read RegistroOriginal. EstatusChanged
' reports the current activity and goes back to Ninguna on success or before an exception is
' rethrown.
Namespace Database.Módulos.Compras.Configuración.Movimientos
Public Class Colección
    Inherits List(Of Registro)
    Public Event EstatusChanged(ByVal Estatus As String)

    Public Function FillRecords(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer

        RaiseEvent EstatusChanged(Bases.Actividades.ObteniendoDatos)
        FillRecords = 0

        'Fill Records
        Clear()
        Dim Sentencia As String = Registro.GetSentenciaSelect(JALRINIX.Bases.Actividades.Todos, Parámetros)
        Dim ConnectionSQL As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, ConnectionSQL)
        ' Needed because the generated SELECT joins folios on fol_suc=@SucursalDeTrabajo. A
        ' movement with no folio row for the working branch still comes back through the LEFT
        ' JOIN, and because FillRecordFromDataReader skips DBNull, its Folio keeps the constructor
        ' default.
        Comando.Parameters.AddWithValue("@SucursalDeTrabajo", JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código)
        Dim Lector As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            ConnectionSQL.Open()
            ' CloseConnection makes closing the reader also close the connection. The Finally block
            ' also disposes the connection in case no reader was created.
            Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)

            While Lector.Read
                Dim Registro As Database.Módulos.Compras.Configuración.Movimientos.Registro = New Registro

                Registro.FillRecordFromDataReader(Lector)
                ' Snapshots the loaded values into RegistroOriginal, the baseline that
                ' GetSentenciaUpdate and the folio comparison in UpdateRecords measure edits
                ' against.
                Registro.InicializaRegistro()

                Add(Registro)
            End While

            FillRecords = Count

        Catch ex As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)
            Throw ex
        Finally
            If Lector IsNot Nothing Then Lector.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If ConnectionSQL IsNot Nothing Then ConnectionSQL.Dispose()
        End Try

        RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)

    End Function
    Public Function UpdateRecords() As Integer

        RaiseEvent EstatusChanged(Bases.Actividades.Guardando)
        UpdateRecords = 0

        Dim Sentencia As String

        Sentencia = Bases.Actividades.Ninguna

        ' With an empty list no connection is opened and the function returns 0.
        If Count > 0 Then
            Dim ConnectionSQL As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim Transacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim Comando As MySql.Data.MySqlClient.MySqlCommand = Nothing

            Try
                ConnectionSQL.Open()
                Transacción = ConnectionSQL.BeginTransaction
                Comando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, ConnectionSQL, Transacción)

                Dim CambiosRealizados As Boolean = False

                For Each Registro As Registro In Me

                    Sentencia = Registro.GetSentenciaUpdate

                    If Sentencia <> Bases.Actividades.Ninguna Then

                        CambiosRealizados = True

                        Comando.Parameters.Clear()
                        ' Original values go in under the suffixed names, so WHERE
                        ' ccm_cod=@ccm_cod_Original finds the row even when Código itself was
                        ' edited; current values follow under the plain names for the SET list.
                        Registro.AddParámetros(Comando, Registro.RegistroOriginal, JALRINIX.Módulos.Constantes.SufijoRegistroOriginal)
                        Registro.AddParámetros(Comando, Registro, Bases.Actividades.Ninguna)

                        Comando.CommandText = Sentencia

                        ' The result is the total of affected rows: one movement whose Nombre
                        ' changed plus another whose folio update touched its row give 2.
                        UpdateRecords = UpdateRecords + Comando.ExecuteNonQuery

                    End If

                    'Válida si se cambio el folio para ver si es necesario incrementar el folio siguiente
                    If Registro.Folio <> Registro.RegistroOriginal.Folio Then

                        CambiosRealizados = True
                        ' CShort raises OverflowException for a Código outside the Short range,
                        ' and the catch below then rolls back the whole batch.
                        Dim RegistroFolio As New Database.Módulos.Comunes.Folios.Registro With {
                            .Sucursal = JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código,
                            .Módulo = JALRINIX.Módulos.Constantes.MóduloCompras,
                            .Movimiento = CShort(Registro.Código),
                            .Siguiente = Registro.Folio
                        }
                        RegistroFolio.InicializaRegistro()

                        RegistroFolio.RegistroOriginal.Siguiente = Bases.Actividades.Incrementando

                        Comando.CommandText = Database.Módulos.Comunes.Folios.Registro.GetSentenciaUpdate
                        Comando.Parameters.Clear()
                        Database.Módulos.Comunes.Folios.Registro.AddParámetros(Comando, RegistroFolio.RegistroOriginal, JALRINIX.Módulos.Constantes.SufijoRegistroOriginal)
                        Database.Módulos.Comunes.Folios.Registro.AddParámetros(Comando, RegistroFolio, Bases.Actividades.Ninguna)

                        Dim FilasFolio As Integer = Comando.ExecuteNonQuery
                        UpdateRecords = UpdateRecords + FilasFolio

                        ' No folio row matched, so the same parameters are reused for an INSERT;
                        ' its row count is not added to the result.
                        If FilasFolio = 0 Then
                            Sentencia = Database.Módulos.Comunes.Folios.Registro.GetSentenciaInsert
                            Comando.CommandText = Sentencia
                            Comando.ExecuteNonQuery()
                        End If

                    End If

                Next

                ' Commits only when at least one statement was sent; otherwise the empty
                ' transaction is rolled back.
                If CambiosRealizados Then
                    Transacción.Commit()

                    For Each Registro As Registro In Me
                        ' Snapshots are refreshed only after the commit succeeds, so a failed save
                        ' leaves every pending edit in place.
                        Registro.InicializaRegistro()
                    Next
                Else
                    Transacción.Rollback()
                End If

            Catch ex As MySql.Data.MySqlClient.MySqlException
                ' Undoes the statements already run in this batch before rethrowing; Transacción
                ' is still Nothing if opening the connection failed.
                If Transacción IsNot Nothing Then Transacción.Rollback()
                RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)
                Throw ex
            Catch ex As Exception
                If Transacción IsNot Nothing Then Transacción.Rollback()
                RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)
                Throw ex
            Finally
                If Comando IsNot Nothing Then Comando.Dispose()
                If ConnectionSQL IsNot Nothing Then ConnectionSQL.Dispose()
            End Try
        End If
        RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)

    End Function
End Class
End Namespace
