Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Comunes.Folios
    ''' <summary>
    ''' Clases designadas para el manejo de datos residentes en la base de datos.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

#Region "Eventos"

#Region "EstatusChanged"

        ''' <summary>
        ''' Raised with a status text when an operation starts. Raised with the error text just
        ''' before an exception is rethrown. Raised with an empty string only when an operation
        ''' finishes without error.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#End Region

#End Region

#Region "Propiedades Públicas"

#Region "Interface"

        ''' <summary>
        ''' Snapshot of the values last loaded or saved. It stays Nothing until InicializaRegistro
        ''' runs, and UpdateRecord needs it set because its values pick the row to change.
        ''' </summary>
        Private _registroOriginal As Registro
        Public Property RegistroOriginal() As Registro
            Get
                Return _registroOriginal
            End Get
            Set(ByVal value As Registro)
                _registroOriginal = value
            End Set
        End Property

#End Region

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Asigna los valores por defecto al objeto desde donde se invoca
        ''' </summary>
        Public Sub New()

            ' Defaults are empty strings and a Movimiento of 0, so a fresh record binds no Nothing
            ' values as parameters.
            With Me
                .Sucursal = My.Resources.Cadena_vacía
                .Módulo = My.Resources.Cadena_vacía
                .Movimiento = 0
                .Siguiente = My.Resources.Cadena_vacía
            End With

        End Sub

        ''' <summary>
        ''' Clona los valores del objeto de donde se invoca el método en el objeto recibido como parámetro.
        ''' </summary>
        ''' <param name="Destino">Objeto a donde se copiarán los valores residentes en la instancia desde donde se invoca el método.</param>
        Public Sub Clonar(ByRef Destino As Registro)

            ' Destino is ByRef and gets a new instance. The caller's reference is replaced, and
            ' the object it pointed to is left unchanged. The copy's own RegistroOriginal stays
            ' Nothing, so snapshots never chain.
            Destino = New Registro

            With Destino
                .Sucursal = Me.Sucursal
                .Módulo = Me.Módulo
                .Movimiento = Me.Movimiento
                .Siguiente = Me.Siguiente
            End With

        End Sub

        ''' <summary>
        ''' Establece el origen de los datos residentes en el registro en el valor igual al valor residente en el momento de la invocación
        ''' </summary>
        Public Sub InicializaRegistro()

            ' Visual Basic writes the new instance back through the property setter after the
            ' ByRef call. Later edits to this record leave the snapshot untouched until the next
            ' call.
            Clonar(RegistroOriginal)

        End Sub

#Region "Funciones SQL"

        ''' <summary>
        ''' Agrega los parámetros del registro al comando SQL recibido como parámetro
        ''' </summary>
        ''' <param name="MySqlComando">Comando en donde se agregarán los parámetros de las propiedades de la instancia desde donde se invoca el método.</param>
        ''' <param name="Objeto">Registro a partir del cual se establecerán los valores de los parámetros en el comando SQL recibido como parámetro.</param>
        ''' <param name="Sufijo">Texto a agregar al final del nombre de los parámetros.</param>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand,
                                        ByVal Objeto As Registro,
                                        Optional ByVal Sufijo As String = "")

            ' Objeto must not be Nothing. The suffix lets one command carry two sets of the same
            ' four parameters: the original key with the suffix and the new values without it.
            With Objeto

                'Propiedades Públicas
                MySqlComando.Parameters.AddWithValue(My.Resources.PARÁMETRO_Sucursal & Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue(My.Resources.PARÁMETRO_Módulo & Sufijo, .Módulo)
                MySqlComando.Parameters.AddWithValue(My.Resources.PARÁMETRO_Movimiento & Sufijo, .Movimiento)
                MySqlComando.Parameters.AddWithValue(My.Resources.PARÁMETRO_Siguiente & Sufijo, .Siguiente)


            End With

        End Sub

        ''' <summary>
        ''' Obtiene la instrucción SELECT utilizada para obtener los datos residentes en la base de datos en cualquiera de las tablas asociadas.
        ''' </summary>
        ''' <param name="ListaCampos">Lista de campos a incluir en la columna SELECT de la instrucción a generar.</param>
        ''' <param name="Parámetros">Parámetros bajo los cuales se filtrarán los datos que serán obtenidos de la base de datos.</param>
        ''' <returns>Texto de la instrucción SELECT utilizada para obtener los datos del registro requerido.</returns>
        Public Shared Function GetSentenciaSelect(
                                Optional ByVal ListaCampos As String = "fol_suc,fol_mod,fol_mov,fol_sig",
                                Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) _
                                        As String

            ' ListaCampos goes verbatim between the SELECT and FROM fragments, so it must be a
            ' valid comma-separated column list.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(
                        My.Resources.Sql_Select & ListaCampos & My.Resources.Sql_From_TABLA_FOLIOS,
                        Parámetros,
                        ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySQL,
                        True)

        End Function

        ''' <summary>
        ''' Obtiene la instrucción INSERT para agregar el registro a las tablas asociadas a la estructura.
        ''' </summary>
        ''' <returns>Instrucción INSERT para agregar el registro a la tablas asociadas a la estructura.</returns>
        Public Shared Function GetSentenciaInsert() As String

            Return My.Resources.SENTENCIA_INSERT_TABLA_FOLIOS

        End Function

        ''' <summary>
        ''' Obtiene la instrucción UPDATE utilizada para actualizar los datos del registro.
        ''' </summary>
        ''' <returns>Instrucción UPDATE utilizada para actualizar los datos del registro.</returns>
        Public Shared Function GetSentenciaUpdate() As String

            ' The three fragments together must use both the suffixed original-key parameters and
            ' the unsuffixed value parameters, because UpdateRecord binds both sets.
            Return My.Resources.Sql_Update_TABLA_FOLIOS & My.Resources.CRITERIO_SENTENCIA_UPDATE_TABLA_FOLIOS & My.Resources.Sql_Where_TABLA_FOLIOS

        End Function

        ''' <summary>
        ''' Obtiene y llena los datos del registro requerido
        ''' </summary>
        ''' <param name="Parámetros">Colección de objetos Parámetro bajo los cuales se filtrarán los datos que serán obtenidos de la base de datos.</param>
        ''' <returns>Número de registros obtenidos</returns>
        Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(My.Resources.Estatus_Consultando_Registro)

            Dim intNúmeroRegistrosProcesados As Integer = 0
            Dim strSQL As String = GetSentenciaSelect(My.Resources.CAMPOS_TABLA_FOLIOS, Parámetros)
            Dim MySqlconexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySQLConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(strSQL, MySqlconexión)
            Dim MySqlLeerDatos As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try

                MySqlconexión.Open()

                ' With CloseConnection, closing the reader in Finally also closes the connection,
                ' which Finally then disposes as well.
                MySqlLeerDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Every row is loaded into this same instance. With several rows only the last one
                ' remains, but the returned count includes all of them. With no rows the
                ' properties are untouched and 0 is returned.
                Do While MySqlLeerDatos.Read

                    '
                    'Se llena el registro
                    '
                    FillRecordFromDataReader(MySqlLeerDatos)

                    '
                    'El objeto se inicializa
                    '
                    InicializaRegistro()

                    ' The snapshot was refreshed for each row, so RegistroOriginal matches the
                    ' values left in the record.
                    intNúmeroRegistrosProcesados = intNúmeroRegistrosProcesados + 1

                Loop

            Catch ex As MySql.Data.MySqlClient.MySqlException

                ' The empty status at the end is reached only on success. A failure leaves the
                ' error text as the last status.
                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Catch ex As Exception

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Finally

                If MySqlLeerDatos IsNot Nothing Then

                    MySqlLeerDatos.Close()

                End If

                If MySqlComando IsNot Nothing Then

                    MySqlComando.Dispose()

                End If

                If MySqlconexión IsNot Nothing Then

                    MySqlconexión.Dispose()

                End If

            End Try

            RaiseEvent EstatusChanged(My.Resources.Cadena_vacía)

            Return intNúmeroRegistrosProcesados

        End Function

        ''' <summary>
        ''' Llena las propiedades del objeto desde el objeto MySqlDataReader
        ''' </summary>
        ''' <param name="DataReader">Objeto MySqlDataReader desde donde se van a leer los datos</param>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)

            With Me

                'Propiedades Públicas
                If Not IsDBNull(DataReader(My.Resources.CAMPO_Folios_Sucursal)) Then .Sucursal = CStr(DataReader(My.Resources.CAMPO_Folios_Sucursal))
                ' A NULL column keeps the value already in the property (the default from New or
                ' the previous row) instead of clearing it.
                If Not IsDBNull(DataReader(My.Resources.CAMPO_Folios_Módulo)) Then .Módulo = CStr(DataReader(My.Resources.CAMPO_Folios_Módulo))
                ' CShort raises an OverflowException if the stored value is outside the Short
                ' range.
                If Not IsDBNull(DataReader(My.Resources.CAMPO_Folios_Movimiento)) Then .Movimiento = CShort(DataReader(My.Resources.CAMPO_Folios_Movimiento))
                If Not IsDBNull(DataReader(My.Resources.CAMPO_Folios_Siguiente)) Then .Siguiente = CStr(DataReader(My.Resources.CAMPO_Folios_Siguiente))

            End With

        End Sub

        ''' <summary>
        ''' Agrega el registro en las tablas asociadas
        ''' </summary>
        ''' <returns>Registros procesados</returns>
        Public Function AddRecord() As Integer

            RaiseEvent EstatusChanged(My.Resources.Estatus_Agregando_Registro)

            Dim intNúmeroRegistrosProcesados As Integer = 0
            Dim strSQL As String = My.Resources.Cadena_vacía
            Dim MySqlconexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySQLConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(strSQL, MySqlconexión, MySqlTransacción)

            Try

                MySqlconexión.Open()

                ' The transaction covers a single INSERT. On any exception it is rolled back
                ' before the error is rethrown.
                MySqlTransacción = MySqlconexión.BeginTransaction

                strSQL = GetSentenciaInsert()

                ' An empty statement aborts without error: the transaction is rolled back and 0 is
                ' returned. After a successful commit the snapshot is refreshed, so a following
                ' UpdateRecord finds the inserted row.
                If strSQL <> My.Resources.Cadena_vacía Then

                    MySqlComando.CommandText = strSQL
                    MySqlComando.Parameters.Clear()
                    ' Only unsuffixed parameters are bound here, so the INSERT statement must use
                    ' those names.
                    AddParámetros(MySqlComando, Me, My.Resources.Cadena_vacía)

                    '
                    'Obtenemos el número de registros procesados
                    '
                    intNúmeroRegistrosProcesados = MySqlComando.ExecuteNonQuery

                    '
                    ' Confirma la transacción.
                    '
                    MySqlTransacción.Commit()

                    '
                    'Inicializa el registro de la tabla
                    '
                    InicializaRegistro()

                Else

                    MySqlTransacción.Rollback()

                End If

            Catch ex As MySql.Data.MySqlClient.MySqlException

                If MySqlTransacción IsNot Nothing Then

                    MySqlTransacción.Rollback()

                End If

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Catch ex As Exception

                If MySqlTransacción IsNot Nothing Then

                    MySqlTransacción.Rollback()

                End If

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Finally

                If MySqlComando IsNot Nothing Then

                    MySqlComando.Dispose()

                End If

                ' Disposal runs after any rollback in the Catch blocks, in the order command,
                ' transaction, connection.
                If MySqlTransacción IsNot Nothing Then

                    MySqlTransacción.Dispose()

                End If

                If MySqlconexión IsNot Nothing Then

                    MySqlconexión.Dispose()

                End If

            End Try

            RaiseEvent EstatusChanged(My.Resources.Cadena_vacía)

            Return intNúmeroRegistrosProcesados

        End Function

        ''' <summary>
        ''' Actualiza el registro en las tablas asociadas
        ''' </summary>
        ''' <returns>Registros procesados</returns>
        Public Function UpdateRecord() As Integer

            RaiseEvent EstatusChanged(My.Resources.Estatus_Actualizando_Registro)

            Dim intNúmeroRegistrosProcesados As Integer = 0
            Dim strSQL As String = My.Resources.Cadena_vacía
            Dim MySqlconexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySQLConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(strSQL, MySqlconexión, MySqlTransacción)

            Try

                MySqlconexión.Open()

                MySqlTransacción = MySqlconexión.BeginTransaction

                strSQL = GetSentenciaUpdate()

                ' An empty statement rolls back and returns 0 without raising an error.
                If strSQL <> My.Resources.Cadena_vacía Then

                    MySqlComando.CommandText = strSQL
                    MySqlComando.Parameters.Clear()
                    ' The suffixed original values identify the row, which lets key columns be
                    ' changed too. For example, a record loaded with Movimiento 3 and edited to 5
                    ' binds 3 to the suffixed parameter and 5 to the plain one. This throws if
                    ' RegistroOriginal is Nothing, that is, if FillRecord, AddRecord and
                    ' InicializaRegistro have not run first.
                    AddParámetros(MySqlComando, Me.RegistroOriginal, My.Resources.SUFIJO_LLAVE_ORIGINAL)

                    ' After the commit the snapshot is refreshed, so the next update keys on the
                    ' values just written.
                    AddParámetros(MySqlComando, Me, My.Resources.Cadena_vacía)

                    '
                    'Obtenemos el número de registros procesados
                    '
                    intNúmeroRegistrosProcesados = MySqlComando.ExecuteNonQuery

                    '
                    ' Confirma la transacción.
                    '
                    MySqlTransacción.Commit()

                    '
                    'Inicializa el registro de la tabla
                    '
                    InicializaRegistro()

                Else

                    MySqlTransacción.Rollback()

                End If

            Catch ex As MySql.Data.MySqlClient.MySqlException

                If MySqlTransacción IsNot Nothing Then

                    MySqlTransacción.Rollback()

                End If

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Catch ex As Exception

                If MySqlTransacción IsNot Nothing Then

                    MySqlTransacción.Rollback()

                End If

                RaiseEvent EstatusChanged(My.Resources.Estatus_Error)

                Throw ex

            Finally

                If MySqlComando IsNot Nothing Then

                    MySqlComando.Dispose()

                End If

                If MySqlTransacción IsNot Nothing Then

                    MySqlTransacción.Dispose()

                End If

                If MySqlconexión IsNot Nothing Then

                    MySqlconexión.Dispose()

                End If

            End Try

            RaiseEvent EstatusChanged(My.Resources.Cadena_vacía)

            ' The count comes straight from ExecuteNonQuery with no check. An update that touches
            ' no row still commits and returns 0.
            Return intNúmeroRegistrosProcesados

        End Function

#End Region

#End Region

    End Class
End Namespace
