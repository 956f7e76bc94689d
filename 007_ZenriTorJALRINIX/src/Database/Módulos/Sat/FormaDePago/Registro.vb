Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Sat.FormaDePago
    '''<summary>Clase que contiene los métodos que manipulan la estructura de datos Forma de pago </summary>
    Public Class Registro
        Inherits Estructura

        '''<summary>Evento que se produce cuando cambia el estatus del sistema.</summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        '''<summary>Registro con los valores originales de la sección de datos.</summary>
        '''<remarks>Sólo tiene datos durante la consulta, edición y eliminación.</remarks>
        Public Property RegistroOriginal As Registro

        ''' <summary>Inicializa una nueva instancia de la clase Forma de pago.</summary>
        Public Sub New()
            ' Fields start as empty strings rather than Nothing. FillRecordFromDataReader skips
            ' NULL columns, so on a new instance a NULL column reads back as an empty string.
            Código = Cadena.Vacía
            Nombre = Cadena.Vacía
        End Sub

        ''' <summary>Clona los datos de la sección de datos.</summary>
        ''' <param name="Destino"> Registro de destino.</param>
        Public Sub Clonar(ByRef Destino As Registro)
            'Crear nueva instancia.
            Destino = New Registro()

            'Llenar datos con el objeto original.
            With Destino
                ' Destino is ByRef and receives a new instance, so the caller's variable is
                ' replaced rather than edited. Any other reference to the old object keeps its old
                ' values. Only Código and Nombre are copied, and the copy's own RegistroOriginal
                ' stays Nothing.
                .Código = Código
                .Nombre = Nombre
            End With
        End Sub

        ''' <summary>Actualiza los datos del registro original con los valores de la sección de datos.</summary>
        Public Sub InicializaRegistro()
            ' RegistroOriginal becomes a separate snapshot of the current values, so later edits
            ' to this record do not reach it. GetSentenciaUpdate and UpdateRecord read this
            ' snapshot, so it must exist before either runs. It is taken after every row loaded
            ' and after every committed insert or update.
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>Obtiene las columnas que se utilizará para mostrar la lista de registros en el buscador.</summary>
        ''' <param name="CarpetaRegEdit">Carpeta donde se guardan las configuraciones en el registro de Windows.</param>
        ''' <returns>Lista con las columnas.</returns>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
            ' The header texts match the aliases in ListaCamposForFindRecord. Those aliases become
            ' the column names of the table built by FillRecordsForFindRecord.
            Dim Columnas As New List(Of ZenriTor.Core.Database.Bases.Columna) From {
                    New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Código", .Campo = CódigoCol, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
                    New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Nombre", .Campo = NombreCol, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía}
                }
            Return Columnas
        End Function

        ''' <summary>Agrega los parámetros a utilizar en la transacción por medio de la sección de datos.</summary>
        ''' <param name="MySqlComando">Objeto MySqlCommand que ejecutará los procesos de inserción, actualización o eliminación.</param>
        ''' <param name="Objeto">Objeto con los datos.</param>
        ''' <param name="Sufijo">Sufijo que se concatenará a los nombres de los parámetros que se van a utilizar en la sentencia.</param>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            ' Sufijo lets one command carry two sets of values. The original values go under
            ' suffixed names to find the row, and the current values go under the plain names.
            ' Without a suffix, adding both sets to the same command would repeat the parameter
            ' names.
            With Objeto
                'Parámetros para el nombre de campos y valores.
                MySqlComando.Parameters.AddWithValue(CódigoPrm & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(NombrePrm & Sufijo, .Nombre)
            End With
        End Sub

        ''' <summary>Obtiene la sentencia SELECT para obtener los datos de los registros.</summary>
        ''' <param name="ListaCampos">Lista de campos que se anexarán en la sentencia.</param>
        ''' <param name="Parámetros">Parámetros que filtra el query.</param>
        ''' <returns>Sentencia SQL.</returns>
        Public Overloads Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            'Retornar la sentencia.
            Return Core.Database.Funciones.GetSentenciaSelect(InicioSelect & ListaCampos & FinSelect, Parámetros)
        End Function

        ''' <summary>Obtiene la sentencia SELECT para obtener los datos de los registros para que puedan ser usados en el buscador.</summary>
        ''' <param name="ListaCamposForFindRecord">Lista de campos que se anexarán en la sentencia.</param>
        ''' <param name="Parámetros">Parámetros que filtra el query.</param>
        ''' <returns>Sentencia SQL.</returns>
        Public Overloads Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            'Retornar la sentencia.
            Return Core.Database.Funciones.GetSentenciaSelect(InicioSelect & ListaCamposForFindRecord & FinSelect, Parámetros)
        End Function

        ''' <summary>Obtiene la sentencia SELECT para obtener los datos del registro para que puedan ser usados en reportes.</summary>
        ''' <param name="Parámetros">Parámetros que filtra el query.</param>
        ''' <returns>Sentencia SQL.</returns>
        Public Overloads Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            'Retornar la sentencia.
            Return Core.Database.Funciones.GetSentenciaSelect(FinSelectForReports, Parámetros)
        End Function

        ''' <summary>Obtiene la sentencia INSERT INTO para la inserción de registros.</summary>
        ''' <returns>Sentencia sql.</returns>
        Public Shared Function GetSentenciaInsert() As String
            ' The insert always sends every field; only updates are trimmed to the fields that
            ' changed.
            Return SentenciaInsert
        End Function

        ''' <summary>Obtiene la sentencia DELETE para la eliminación de registro.</summary>
        ''' <returns>Sentencia sql.</returns>
        Public Shared Function GetSentenciaDelete() As String
            Return SentenciaDelete
        End Function

        ''' <summary>Genera la sentencia para actualizar el registro tomando en cuenta los datos de la sección de datos y su versión original.</summary>
        ''' <returns>Sentencia sql.</returns>
        Public Function GetSentenciaUpdate() As String
            ' An empty result means nothing changed. UpdateRecord and Colección.UpdateRecords skip
            ' the database for it.
            Dim Sentencia As String = Cadena.Vacía

            'Obtener las diferencias entres los datos del registro original y actual.
            With Me
                ' RegistroOriginal must be set through InicializaRegistro before this runs. When
                ' it is Nothing, reading its fields throws NullReferenceException.
                If .Código <> .RegistroOriginal.Código OrElse
                        .Nombre <> .RegistroOriginal.Nombre Then
                    'Datos.
                    Sentencia = InicioUpdate
                    ' Código can be changed like any other field. The row is still found through
                    ' the original values, which are added with the key suffix.
                    If .Código <> .RegistroOriginal.Código Then
                        Sentencia &= ParámetroUpdateCódigo
                    End If
                    If .Nombre <> .RegistroOriginal.Nombre Then
                        Sentencia &= ParámetroUpdateNombre
                    End If
                    ' Remove the last character left by the last appended fragment before the
                    ' closing part is added. Both fragments must end with exactly one such
                    ' trailing character, or the statement loses a real character.
                    Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
                    Sentencia &= Texto.FinUpdate

                End If
            End With

            Return Sentencia
        End Function

        ''' <summary>Obtiene el registro de la forma de pago de la base de datos por medio de la sección de llave primaria.</summary>
        ''' <param name="Parámetros">Parámetros que filtra el query.</param>
        ''' <returns>Número de registros obtenidos.</returns>
        Public Overloads Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Consulta)

            'Declarar variables.
            Dim Contador As Integer = 0,
                Sentencia As String = GetSentenciaSelect(ListaCampos, Parámetros),
                conección As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                Comando As New MySqlCommand(Sentencia, conección),
                DataReader As MySqlDataReader = Nothing


            'Iniciar proceso para ejecucion de comando.
            Try
                'Establecer conexión.
                conección.Open()

                'Asiganar el comando de tipo cierre de conexión.
                DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)

                'Buscar registro por medio de la sección de datos.
                While DataReader.Read()
                    'Llenar la sección de datos con la información de conexión.
                    FillRecordFromDataReader(DataReader)
                    ' Take a snapshot for each row so that a following update compares against
                    ' what was read.
                    InicializaRegistro()
                    ' If the filter matches several rows, each row overwrites the fields, so the
                    ' record ends with the last row while the count reports all of them. Zero rows
                    ' leave the record untouched and return 0.
                    Contador += 1
                End While
            Catch errSQL As MySqlException
                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                ' Fin is raised only on success. On failure listeners get Falla and the exception
                ' propagates to the caller.
                Throw errSQL
            Catch err As Exception
                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                Throw err
            Finally
                'Cerrar el DataReader en caso de estar habilitada.
                If DataReader IsNot Nothing Then
                    ' The reader was opened with CommandBehavior.CloseConnection, so closing it
                    ' also closes the connection.
                    DataReader.Close()
                End If

                'Liberar recursos.
                If Comando IsNot Nothing Then
                    Comando.Dispose()
                End If
                If conección IsNot Nothing Then conección.Dispose()
            End Try

            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Fin)

            'Retornar el número de registros obtenidos.
            Return Contador
        End Function

        ''' <summary>Llena la sección de datos con los datos obtenidos de un DataReader.</summary>
        ''' <param name="DataReader">Objeto DataReader con los datos.</param>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            With DataReader
                ' A NULL column leaves the field at its current value instead of clearing it.
                If Not IsDBNull(.Item(CódigoCol)) Then Código = CStr(.Item(CódigoCol))
                If Not IsDBNull(.Item(NombreCol)) Then Nombre = CStr(.Item(NombreCol))
            End With
        End Sub

        ''' <summary>Inserta el registro en la base de datos.</summary>
        ''' <returns>Número de registros agregados.</returns>
        Public Function AddRecord() As Integer
            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Insert)

            'Declarar variables.
            Dim Contador As Integer = 0,
                Sentencia As String = Cadena.Vacía,
                Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                Transacción As MySqlTransaction = Nothing,
                Comando As New MySqlCommand(Sentencia, Conexión, Transacción)

            'Iniciar proceso para inserción del registro.
            Try
                'Establecer conexión e iniciar la transacción.
                Conexión.Open()
                Transacción = Conexión.BeginTransaction

                'Obtener sentencia.
                Sentencia = GetSentenciaInsert()

                'Verificar que la sentencia tenga datos.
                If Sentencia <> Cadena.Vacía Then
                    'Asiganar sentencia.
                    Comando.CommandText = Sentencia

                    'Obtener parámetros.
                    Comando.Parameters.Clear()
                    ' Insert parameters carry only the current values, without the key suffix.
                    AddParámetros(Comando, Me)

                    'Ejecutar sentencia y confirmar transacción.
                    Contador = Comando.ExecuteNonQuery
                    ' Commit before taking the snapshot, so RegistroOriginal moves only once the
                    ' row is saved. After a failure it keeps the old values, and a retry sends the
                    ' same data.
                    Transacción.Commit()

                    'Actualizar los datos del registro original con los valores de la sección de datos.
                    InicializaRegistro()
                Else
                    'Cancelar transacción.
                    Transacción.Rollback()
                End If
            Catch errSQL As MySqlException
                'Cancelar transacción.
                If Transacción IsNot Nothing Then Transacción.Rollback()

                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                ' Rollback runs before Falla is raised, so listeners hear of the failure after the
                ' work is undone.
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
                If Transacción IsNot Nothing Then Transacción.Dispose()
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try

            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Fin)

            'Retornar el número de registros obtenidos.
            Return Contador
        End Function

        ''' <summary>Actualiza el registro en la base de datos.</summary>
        ''' <returns>Número de registros actualizados.</returns>
        Public Function UpdateRecord() As Integer
            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Update)

            'Declarar variables.
            Dim Contador As Integer = 0,
                Sentencia As String = Cadena.Vacía,
                Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString),
                Transacción As MySqlTransaction = Nothing,
                Comando As New MySqlCommand(Sentencia, Conexión, Transacción)

            'Iniciar proceso para actualización del registro.
            Try
                'Establecer conexión e iniciar la transacción.
                Conexión.Open()
                ' The transaction is opened even when nothing changed. An empty statement rolls it
                ' back and the method returns 0.
                Transacción = Conexión.BeginTransaction

                'Obtener sentencia.
                Sentencia = GetSentenciaUpdate()

                'Verificar que la sentencia tenga datos.
                If Sentencia <> Cadena.Vacía Then
                    'Asiganar sentencia.
                    Comando.CommandText = Sentencia

                    'Obtener parámetros de la llave primaria y la sección de datos.
                    Comando.Parameters.Clear()

                    ' Original values with the key suffix locate the row, and current values
                    ' supply the new data. Both sets are needed because Código itself may be among
                    ' the changes.
                    AddParámetros(Comando, RegistroOriginal, Plano.SufijoLlave)
                    AddParámetros(Comando, Me)

                    'Ejecutar sentencia y confirmar transacción.
                    Contador = Comando.ExecuteNonQuery
                    ' Same order as in AddRecord: commit, then refresh the snapshot.
                    Transacción.Commit()

                    'Actualizar los datos del registro original con los valores de la sección de datos.
                    InicializaRegistro()
                Else
                    'Cancelar transacción.
                    Transacción.Rollback()
                End If
            Catch errSQL As MySqlException
                'Cancelar transacción.
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If

                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                Throw errSQL
            Catch err As Exception
                'Cancelar transacción.
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If

                'Lanzar la excepción.
                RaiseEvent EstatusChanged(Estatus.Falla)
                Throw err
            Finally
                'Liberar recursos.
                If Comando IsNot Nothing Then Comando.Dispose()
                If Transacción IsNot Nothing Then Transacción.Dispose()
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try

            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Fin)

            'Retornar el número de registros actualizados.
            Return Contador
        End Function

        ''' <summary>Elimina un registro en la base de datos.</summary>
        ''' <returns>Número de registros eliminados.</returns>
        Public Function DeleteRecord() As Integer
            'Crear evento.
            RaiseEvent EstatusChanged(Estatus.Delete)

            'Declarar variables.
            Dim Contador As Integer = 0,
                Sentencia As String = GetSentenciaDelete(),
                Conexión As MySqlConnection,
                Transacción As MySqlTransaction = Nothing,
                Comando As MySqlCommand

            'Iniciar proceso para eliminación de registro.
            If Sentencia <> Cadena.Vacía Then
                'Crear la conexión.
                Conexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)

                'Crear el comando.
                Comando = New MySqlCommand(Sentencia, Conexión, Transacción)

                'Obtener parámetros.
                Comando.Parameters.Clear()
                ' Delete parameters come from RegistroOriginal when it exists, so edits made since
                ' loading do not change which row is matched.
                AddParámetros(Comando, If(RegistroOriginal, Me))

                'Iniciar proceso para eliminación de datos por medio de la llave primaria.
                Try
                    'Establecer conexión e iniciar transacción.
                    Conexión.Open()
                    ' An empty delete statement skips the connection and the transaction entirely
                    ' and returns 0. Fin is still raised in that case.
                    Transacción = Conexión.BeginTransaction

                    'Ejecutar sentencia.
                    Contador = Comando.ExecuteNonQuery

                    'Confirmar transacción.
                    Transacción.Commit()
                Catch errSQL As MySqlException
                    'Cancelar transacción.
                    If Transacción IsNot Nothing Then
                        Transacción.Rollback()
                    End If

                    'Lanzar la excepción.
                    RaiseEvent EstatusChanged(Estatus.Falla)
                    Throw errSQL
                Catch err As Exception
                    'Cancelar transacción.
                    If Transacción IsNot Nothing Then
                        Transacción.Rollback()
                    End If

                    'Lanzar la excepción.
                    RaiseEvent EstatusChanged(Estatus.Falla)
                    Throw err
                Finally
                    'Liberar recursos.
                    If Comando IsNot Nothing Then Comando.Dispose()
                    If Transacción IsNot Nothing Then Transacción.Dispose()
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
