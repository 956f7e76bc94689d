Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Sat.FormaDePago
    '''<summary>Clase que contiene los métodos que manipulan la colección de datos de Forma de pago </summary>
    Public Class Colección
        Inherits List(Of Registro)

        '''<summary>Evento que se produce cuando cambia el estatus del sistema.</summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>Obtiene los registros de la forma de pago desde la base de datos.</summary>
        ''' <param name="Parámetros">Parámetros que filtra el query.</param>
        ''' <returns>Número de registros obtenidos.</returns>
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Select)

            'Declarar variables.
            Dim Contador As Integer = 0,
                Sentencia As String
            ' Clear first so the list holds only this query's rows. If reading fails partway, the
            ' list holds the rows added before the error.
            Clear()
            Sentencia = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)
            Dim conección As New MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                Comando As New MySqlClient.MySqlCommand(Sentencia, conección),
                DataReader As MySqlClient.MySqlDataReader = Nothing

            'Iniciar proceso para obtención de registros.
            Try
                'Establecer conexión y asignar el comando de tipo cierre de conexión.
                conección.Open()
                ' Closing the reader in Finally also closes the connection, because of
                ' CommandBehavior.CloseConnection.
                DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)

                'Generar registros.
                While DataReader.Read()
                    'Llenar la secciòn de datos con la información de conexión.
                    Dim Registro As New Registro
                    ' Each row gets its own instance and its own snapshot, so UpdateRecords can
                    ' tell per record which fields changed.
                    Registro.FillRecordFromDataReader(DataReader)
                    Registro.InicializaRegistro()
                    Add(Registro)
                End While

                'Actualizar la cuenta de los registros.
                Contador = Count
            Catch errSQL As MySqlClient.MySqlException
                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                ' Fin is raised only on success. On failure listeners get Falla and the exception
                ' propagates.
                Throw errSQL
            Catch err As Exception
                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                Throw err
            Finally
                'Cerrar el DataReader en caso de estar habilitada.
                If DataReader IsNot Nothing Then DataReader.Close()

                'Liberar recursos.
                If Comando IsNot Nothing Then Comando.Dispose()
                If conección IsNot Nothing Then conección.Dispose()
            End Try

            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Fin)

            'Retornar el número de registros obtenidos.
            Return Contador
        End Function

        ''' <summary>Obtiene los registros de la forma de pago desde la base de datos que se utilizará en el buscador.</summary>
        ''' <param name="Parámetros">Parámetros que filtra el query.</param>
        ''' <returns>Tabla con los datos.</returns>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable
            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Select)

            'Declarar variables.
            Dim Tabla As New DataTable,
                Sentencia As String

            ' The aliases in ListaCamposForFindRecord become the DataTable column names. They
            ' match the header texts from Registro.GetColumnasForFindRecord.
            Sentencia = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForFindRecord, Parámetros)
            Dim conección As New MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                Comando As New MySqlClient.MySqlCommand(Sentencia, conección),
                DataReader As MySqlClient.MySqlDataReader = Nothing

            'Iniciar proceso para obtención de registros.
            Try
                'Establecer conexión y asignar el comando de tipo cierre de conexión.
                conección.Open()
                DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)

                'Generar registros.
                Tabla.Load(DataReader)
            Catch errSQL As MySqlClient.MySqlException
                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                Throw errSQL
            Catch err As Exception
                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                Throw err
            Finally
                'Cerrar el DataReader en caso de estar habilitada.
                If DataReader IsNot Nothing Then DataReader.Close()

                'Liberar recursos.
                If Comando IsNot Nothing Then Comando.Dispose()
                If conección IsNot Nothing Then conección.Dispose()
            End Try

            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Fin)

            'Retornar el número de registros obtenidos.
            Return Tabla
        End Function

        ''' <summary>Actualiza las modificaciones de los registros en la base de datos.</summary>
        ''' <returns>Número de registros actualizados.</returns>
        Public Function UpdateRecords() As Integer
            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.UpdateAll)

            'Declarar variables.
            Dim Contador As Integer = 0,
                Sentencia As String = Cadena.Vacía,
                Conexión As MySqlConnection,
                Transacción As MySqlTransaction = Nothing,
                Comando As MySqlCommand = Nothing

            'Iniciar proceso de actualización de registros si hay registros cargados en la lista.
            If Count > 0 Then
                'Crear la conexión.
                Conexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                'Iniciar la transacción.
                Try
                    'Establecer conexión e iniciar transacción.
                    Conexión.Open()
                    ' One transaction covers the whole list, so either every changed record is
                    ' saved or none is. With an empty list no connection is opened and 0 is
                    ' returned.
                    Transacción = Conexión.BeginTransaction

                    'Crear el comando.
                    Comando = New MySqlCommand(Sentencia, Conexión, Transacción)

                    'Actualizar cada registro de la lista de formas de pago.
                    For Each Registro In Me
                        'Obtener sentencia.
                        Sentencia = Registro.GetSentenciaUpdate

                        'Verificar que la sentencia tenga datos.
                        If Sentencia <> Cadena.Vacía Then
                            'Obtener parámetros de la llave primaria y la sección de datos.
                            Comando.Parameters.Clear()
                            ' The same command is reused for every record, so its parameters are
                            ' cleared and refilled each time. Records with no changes add no
                            ' parameters and run no statement. The count adds the rows the server
                            ' reports, not the records in the list.
                            Registro.AddParámetros(Comando, Registro.RegistroOriginal, Plano.SufijoLlave)
                            Registro.AddParámetros(Comando, Registro)

                            'Asiganar sentencia.
                            Comando.CommandText = Sentencia

                            'Ejecutar sentencia.
                            Contador += Comando.ExecuteNonQuery
                        End If
                    Next

                    'Confirmar transacción.
                    Transacción.Commit()

                    'Actualizar los datos del registro original con los valores de la sección de datos.
                    For Each Registro In Me
                        ' Snapshots are refreshed only after the commit. On rollback every record
                        ' keeps its old snapshot, so a retry sends the same changes again.
                        Registro.InicializaRegistro()
                    Next
                Catch errSQL As MySqlException
                    'Cancelar transacción.
                    If Transacción IsNot Nothing Then Transacción.Rollback()

                    'Lanzar la excepción.
                    RaiseEvent EstatusChanged(Estatus.Falla)
                    ' Rollback runs before Falla is raised, and Fin is raised only on success.
                    Throw errSQL
                Catch err As Exception
                    'Cancelar transacción.
                    If Transacción IsNot Nothing Then Transacción.Rollback()

                    'Lanzar la excepción.
                    RaiseEvent EstatusChanged(Estatus.Falla)
                    Throw err
                Finally
                    'Liberar recursos.
                    If Comando IsNot Nothing Then Comando.Dispose()
                    If Conexión IsNot Nothing Then Conexión.Dispose()
                End Try
            End If

            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Fin)

            'Retornar el número de registros actualizados.
            Return Contador
        End Function

        ''' <summary>Elimina los registros de la base de datos.</summary>
        ''' <returns>Número de registros eliminados.</returns>
        Public Function DeleteRecords() As Integer
            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.DeleteAll)

            'Declarar variables.
            Dim Contador As Integer = 0,
                Sentencia As String = Cadena.Vacía,
                Conexión As MySqlConnection,
                Transacción As MySqlTransaction = Nothing,
                Comando As MySqlCommand = Nothing

            'Iniciar proceso de eliminación de registros si hay registros cargados en la lista.
            If Count > 0 Then
                'Crear la conexión.
                Conexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                'Iniciar la transacción.
                Try
                    'Establecer conexión e iniciar transacción.
                    Conexión.Open()
                    ' One transaction covers all deletes, so a failure on any record undoes them
                    ' all. The list is cleared only after the commit, so after a failure it still
                    ' holds every record.
                    Transacción = Conexión.BeginTransaction

                    'Crear el comando.
                    Comando = New MySqlCommand(Sentencia, Conexión, Transacción)

                    'Eliminar cada registro de la lista de formas de pago.
                    For Each Registro In Me
                        'Obtener sentencia.
                        Sentencia = Registro.GetSentenciaDelete()

                        'Verificar que la sentencia tenga datos.
                        If Sentencia <> Cadena.Vacía Then
                            'Obtener parámetros de la llave primaria y la sección de datos.
                            Comando.Parameters.Clear()
                            ' Each record is matched by its current values, not by
                            ' RegistroOriginal. Rows already gone add 0, so the total can be lower
                            ' than the list count.
                            Registro.AddParámetros(Comando, Registro)

                            'Asiganar sentencia.
                            Comando.CommandText = Sentencia

                            'Ejecutar sentencia.
                            Contador += Comando.ExecuteNonQuery
                        End If
                    Next

                    'Confirmar transacción.
                    Transacción.Commit()

                    'Limpiar la lista de registros.
                    Clear()
                Catch errSQL As MySqlException
                    'Cancelar transacción.
                    If Transacción IsNot Nothing Then Transacción.Rollback()

                    'Lanzar la excepción.
                    RaiseEvent EstatusChanged(Estatus.Falla)
                    Throw errSQL
                Catch err As Exception
                    'Cancelar transacción.
                    If Transacción IsNot Nothing Then Transacción.Rollback()

                    'Lanzar la excepción.
                    RaiseEvent EstatusChanged(Estatus.Falla)
                    Throw err
                Finally
                    'Liberar recursos.
                    If Comando IsNot Nothing Then Comando.Dispose()
                    If Conexión IsNot Nothing Then Conexión.Dispose()
                End Try
            End If

            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Fin)

            'Retornar el número de registros actualizados.
            Return Contador
        End Function

    End Class

End Namespace
