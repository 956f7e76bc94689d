Imports MySql.Data.MySqlClient
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Sat.Producto

''' <summary>
''' Define la estructura de un Producto
''' </summary>
Public Class Estructura
    Public Const TableName As String = "satpro"
    Public Const ListaCampos As String = "spro_cod,spro_nom"
    Public Const ListaCamposForFindRecord As String = "spro_cod AS Código,spro_nom AS Nombre"
    Public Const ListaCamposForReports As String = "spro_cod AS SATProducto_Código,spro_nom AS SATProducto_Nombre"
    ''' <summary>
    ''' [Alias] is a literal token in these lists. It stays in the SQL as written unless it is
    ''' replaced before use.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].spro_cod,[Alias].spro_nom"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].spro_cod AS [Alias]_Código,[Alias].spro_nom AS [Alias]_Nombre"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].spro_cod AS [Alias]_SATProducto_Código,[Alias].spro_nom AS [Alias]_SATProducto_Nombre"

    Public Property Código As String
    Public Property Nombre As String


End Class

''' <summary>
''' Define un registro de la tabla Productos (Colección de Registros) [COL002REG001]
''' </summary>
Public Class Registro
    Inherits Estructura

#Region "EventosEstatusChanged"

#Region "Declaración"

    ''' <summary>
    ''' Raised with a start status when an operation begins, with an error status just before an
    ''' exception propagates, and with LIT_VACIO when the operation ends normally.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

#End Region

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Conserva el registro original
    ''' </summary>
    Public Property RegistroOriginal As Registro

#End Region

#Region "Constructores [REG001]"

#Region "New : Constructor de la clase [REG001(1)]"

    ''' <summary>
    ''' Inicializa un nuevo objeto <see cref="Registro"/>
    ''' </summary>
    Public Sub New()
        ' Both fields start from LIT_VACIO, which is what remains when a loaded column is NULL.
        With Me
            .Código = LIT_VACIO
            .Nombre = LIT_VACIO

        End With

    End Sub

#End Region

#End Region

#Region "Funciones y Procedimientos Públicos"

#Region "Compartidos"

#Region "GetColumnasForFindRecord : Obtiene las columnas para los resultados para Buscar el registro [REG001(2)]"

    ''' <summary>
    ''' Crea la lista de columnas para los resultados para Buscar el registro
    ''' </summary>
    ''' <param name="CarpetaRegEdit">Ruta de almacenamiento de los nombres de las columnas</param>
    ''' <returns>
    ''' Lista de las columnas
    ''' </returns>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
        ' Obtiene los nombres de las columnas
        Dim ColumnaCódigo As String = CAT002REG001000
        ' Column order is Código then Nombre, each tied to its field through DB002CAM001 and
        ' DB002CAM002, the same names FillRecordFromDataReader reads.
        Dim ColumnaNombre As String = CAT002REG001001

        ' Crea y recupera los nombres de las columnas
        Return New List(Of Columna) From {
            New Columna With {.Texto = ColumnaCódigo, .Campo = DB002CAM001, .Alineación = AlineaciónColumnaEnum.Automática, .Formato = LIT_VACIO},
            New Columna With {.Texto = ColumnaNombre, .Campo = DB002CAM002, .Alineación = AlineaciónColumnaEnum.Automática, .Formato = LIT_VACIO}
        }

    End Function

#End Region

#Region "AddParámetros : Agrega los parámetros [REG001(9)]"

    ''' <summary>
    ''' Agrega los parámetros para el comando de MySql
    ''' </summary>
    ''' <param name="MySqlComando">Comando de MySql</param>
    ''' <param name="Objeto">Objeto con los datos a asignar en el comando de MySql</param>
    ''' <param name="Sufijo">Sufijo del parámetro</param>
    Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
        ' Sufijo is appended to each parameter name so two records can be bound to one command.
        ' With the default empty suffix the plain names are used.
        With Objeto
            MySqlComando.Parameters.AddWithValue(PF002PAR001 & Sufijo, .Código)
            MySqlComando.Parameters.AddWithValue(PF002PAR002 & Sufijo, .Nombre)
        End With

    End Sub

#End Region

#Region "GetSentenciaSelect : Obtener la sentencia Select [REG001(3)]"

    ''' <summary>
    ''' Retorna la sentencia Select para Seleccionar un registro de la tabla spro
    ''' </summary>
    ''' <param name="ListaCampos">Lista de Campos de la tabla spro</param>
    ''' <param name="Parámetros">Lista de parámetros para agregar a la cláusula Where</param>
    ''' <returns>
    ''' Sentencia Select para agregarla como fuente de datos de un objeto DataGrid o de un Reporte
    ''' </returns>
    Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = Estructura.ListaCampos, Optional Parámetros As Parámetros = Nothing) As String
        ' Obtiene la sentencia Select
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(LIT_SELECT & ListaCampos & LIT_FROM & NOM_TABLA002, Parámetros, ServidoresEnum.MySql, True)

    End Function

#End Region

#Region "GetSentenciaSelectForFindRecord : Obtener la sentencia Select para Buscar el registro [REG001(4)]"

    ''' <summary>
    ''' Retorna la sentencia Select para Buscar el registro de la tabla spro
    ''' </summary>
    ''' <param name="ListaCamposForFindRecord">Lista de los campos a mostrar en los resultados</param>
    ''' <param name="Parámetros">Lista de parámetros para agregar a la cláusula Where</param>
    ''' <returns>
    ''' Sentencia Select Para Buscar el registro de la tabla spro
    ''' </returns>
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional Parámetros As Parámetros = Nothing) As String
        ' Obtiene la sentencia Select
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(LIT_SELECT & ListaCamposForFindRecord & LIT_FROM & NOM_TABLA002, Parámetros, ServidoresEnum.MySql, True)

    End Function

#End Region

#Region "GetSentenciaSelectForReports : Obtener la sentencia Select para Reportes [REG001(4)]"

    ''' <summary>
    ''' Retorna la sentencia Select para Reportes de la tabla spro
    ''' </summary>
    ''' <returns>
    ''' Sentencia Select Para Reportes de la tabla spro
    ''' </returns>
    ''' <param name="Parámetros">Lista de parámetros para agregar a la cláusula Where</param>
    Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
        ' Obtiene la sentencia Select
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(CAT002SRP000002, Parámetros, ServidoresEnum.MySql, True)

    End Function

#End Region

#Region "GetSentenciaInsert : Obtener la sentencia Insert [REG001(6)]"

    ''' <summary>
    ''' Retorna la sentencia Insert para insertar un registro en la tabla spro
    ''' </summary>
    ''' <returns>
    ''' Sentencia Insert
    ''' </returns>
    Public Shared Function GetSentenciaInsert() As String
        Return CAT002SIS000002

    End Function

#End Region

#Region "GetSentenciaDelete : Obtener la sentencia Delete [REG001(7)]"

    ''' <summary>
    ''' Retorna la sentencia Delete para borrar un registro de la tabla spro
    ''' </summary>
    ''' <returns>
    ''' Sentencia Delete
    ''' </returns>
    Public Shared Function GetSentenciaDelete() As String
        Return CAT002SDL003002

    End Function

#End Region

#End Region

#Region "Instancia"

#Region "Clonar : Copia el registro en otro objeto [REG001(8)]"

    ''' <summary>
    ''' Copia los datos del registro en un nuevo objeto
    ''' </summary>
    ''' <param name="Destino">Objeto que recibe la copia del registro</param>
    Public Sub Clonar(ByRef Destino As Registro)
        ' Destino is replaced by a new instance rather than written into, so RegistroOriginal
        ' never shares an object with Me and later edits to Me don't show up in it. ByRef is what
        ' lets the caller's variable receive that new instance.
        Destino = New Registro

        With Destino
            .Código = Código
            .Nombre = Nombre
        End With

    End Sub

#End Region

#Region "InicializaRegistro : Conserva el registro original [REG001(10)]"

    ''' <summary>
    ''' Guarda una copia del registro como registro original
    ''' </summary>
    Public Sub InicializaRegistro()
        ' Takes a snapshot of the current values. GetSentenciaUpdate compares against it, so
        ' calling this marks the record as unchanged.
        Clonar(RegistroOriginal)

    End Sub

#End Region

#Region "GetSentenciaUpdate : Obtener la sentencia Update [REG001(5)]"

    ''' <summary>
    ''' Retorna la sentencia Update para actualizar un registro de la tabla spro
    ''' </summary>
    ''' <returns>
    ''' Sentencia Update con los campos modificados
    ''' </returns>
    Public Function GetSentenciaUpdate() As String
        ' Returns LIT_VACIO when neither field differs from RegistroOriginal. UpdateRecord then
        ' rolls back and UpdateRecords skips the record, so nothing is executed for an unchanged
        ' record. RegistroOriginal must already hold a snapshot from InicializaRegistro,
        ' FillRecord, AddRecord or UpdateRecord, or the comparisons below fail on Nothing.
        Dim Sentencia As String = LIT_VACIO

        ' Verifica si algún campo ha sido modificado
        If Código <> RegistroOriginal.Código OrElse Nombre <> RegistroOriginal.Nombre Then
            ' Only changed fields are added. Each fragment added after this is expected to end in
            ' one separator character, because the last character of the whole text is cut off
            ' before the Where text is appended. With only Nombre changed, the result is the base
            ' text, then the Nombre fragment without its last character, then the Where text.
            Sentencia = CAT002SUP002001

            ' Agrega los campos modificados
            If Código <> RegistroOriginal.Código Then
                Sentencia &= CAT002SUP002002
            End If

            If Nombre <> RegistroOriginal.Nombre Then
                Sentencia &= CAT002SUP002003
            End If

            ' Quita el último separador
            Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)

            ' Agrega la cláusula Where
            Sentencia &= CAT002SUP002004
        End If

        ' The text is built fresh on every call from the current values and RegistroOriginal, so
        ' nothing is cached between calls.
        Return Sentencia

    End Function

#End Region

#Region "FillRecord : Llena el registro de la tabla spro [REG001(11)]"

    ''' <summary>
    ''' Llena el registro con los datos de la tabla spro
    ''' </summary>
    ''' <param name="Parámetros">Lista de parámetros para agregar a la cláusula Where</param>
    ''' <returns>
    ''' Número de Registros obtenidos
    ''' </returns>
    Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
        ' Indica que se ha iniciado el Proceso
        RaiseEvent EstatusChanged(EST002LRG000)

        ' Obtiene el número de registros obtenidos
        Dim RegistrosObtenidos As Integer = 0

        ' Obtiene la sentencia
        Dim Sentencia As String = GetSentenciaSelect(EST002CAM001, Parámetros)

        ' Crea el objeto para la conexión a la base de datos
        Dim MySqlConectar = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        ' Crea el comando SQL
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConectar)
        ' Crea el lector de registros
        Dim MySqlLeerRegistros As MySqlDataReader = Nothing

        ' The reader is opened with CommandBehavior.CloseConnection, so closing it in Finally also
        ' closes the connection. Finally disposes the connection too, for when no reader exists.
        Try
            ' Abre la conexión
            MySqlConectar.Open()

            ' Carga el lector de registros
            MySqlLeerRegistros = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            While MySqlLeerRegistros.Read
                ' Llena el registro con los datos obtenidos
                FillRecordFromDataReader(MySqlLeerRegistros)
                ' Every row overwrites the same fields. With several matches the record ends up
                ' holding the last row while the return value counts them all. A NULL column keeps
                ' the value left by the previous row.
                InicializaRegistro()

                RegistrosObtenidos += 1
            End While

        Catch ExcepciónMySql As MySqlException
            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            ' On failure the error status is raised and the exception propagates. The closing
            ' LIT_VACIO status and the count are reached only on success.
            Throw ExcepciónMySql

        Catch Excepción As Exception
            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw Excepción
        Finally
            ' Cierra el lector de registros
            If MySqlLeerRegistros IsNot Nothing Then MySqlLeerRegistros.Close()

            ' Cierra el comando SQL
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConectar IsNot Nothing Then MySqlConectar.Dispose()
        End Try

        ' Indica que se ha terminado de ejecutar la sentencia
        RaiseEvent EstatusChanged(LIT_VACIO)

        ' Retorna el número de registros obtenidos
        Return RegistrosObtenidos

    End Function

#End Region

#Region "FillRecordFromDataReader : Llena el registro desde un lector de registros [REG001(12)]"

    ''' <summary>
    ''' Llena el registro con los datos del lector de registros
    ''' </summary>
    ''' <param name="DataReader">Lector de registros</param>
    Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
        ' A NULL column leaves the property as it was instead of assigning to it, so on a fresh
        ' Registro it stays LIT_VACIO.
        If Not IsDBNull(DataReader(DB002CAM001)) Then
            Código = CStr(DataReader(DB002CAM001))
        End If

        If Not IsDBNull(DataReader(DB002CAM002)) Then
            Nombre = CStr(DataReader(DB002CAM002))
        End If

    End Sub

#End Region

#Region "AddRecord : Agrega el registro a la tabla spro [REG001(13)]"

    ''' <summary>
    ''' Agrega el registro a la tabla spro
    ''' </summary>
    ''' <returns>
    ''' Número de registros agregados
    ''' </returns>
    Public Function AddRecord() As Integer
        ' Indica que se ha iniciado el Proceso
        RaiseEvent EstatusChanged(EST002AGR000)

        ' Obtiene el número de registros agregados
        Dim RegistrosAgregados As Integer = 0

        ' Define la sentencia
        Dim Sentencia As String = LIT_VACIO

        ' Crea el objeto para la conexión a la base de datos
        Dim MySqlConectar = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        ' Crea la transacción
        Dim Transacción As MySqlTransaction = Nothing
        ' Crea el comando SQL
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConectar, Transacción)

        Try
            ' Abre la conexión
            MySqlConectar.Open()

            ' Marca inicio de transacción
            Transacción = MySqlConectar.BeginTransaction()

            ' Obtiene la sentencia
            Sentencia = GetSentenciaInsert()

            ' When the insert text is empty the transaction is rolled back and 0 is returned,
            ' though the start and end statuses are still raised.
            If Sentencia <> LIT_VACIO Then
                ' Indica el Texto del Comando
                MySqlComando.CommandText = Sentencia

                ' Agrega los parámetros para el comando
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)

                ' Ejecuta la inserción del registro
                RegistrosAgregados = MySqlComando.ExecuteNonQuery()

                ' Confirma la transacción
                Transacción.Commit()

                ' The snapshot is taken only after Commit, so a failed insert leaves
                ' RegistroOriginal as it was. On success the inserted values become the baseline
                ' for the next GetSentenciaUpdate.
                InicializaRegistro()
            Else
                ' Revoca la transacción
                Transacción.Rollback()
            End If

        Catch ExcepciónMySql As MySqlException
            ' Revoca la transacción
            If Transacción IsNot Nothing Then Transacción.Rollback()

            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw ExcepciónMySql
        Catch Excepción As Exception
            ' Revoca la transacción
            If Transacción IsNot Nothing Then Transacción.Rollback()

            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw Excepción
        Finally
            ' Cierra el comando SQL
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

            ' Libera la transacción
            If Transacción IsNot Nothing Then Transacción.Dispose()

            ' Desasocia la conexión
            If MySqlConectar IsNot Nothing Then MySqlConectar.Dispose()
        End Try

        ' Indica que se ha terminado de ejecutar la sentencia
        RaiseEvent EstatusChanged(LIT_VACIO)

        Return RegistrosAgregados

    End Function

#End Region

#Region "UpdateRecord : Actualiza el registro en la tabla spro [REG001(14)]"

    ''' <summary>
    ''' Actualiza el registro en la tabla spro
    ''' </summary>
    ''' <returns>
    ''' Número de registros actualizados
    ''' </returns>
    Public Function UpdateRecord() As Integer
        ' Indica que se ha iniciado el Proceso
        RaiseEvent EstatusChanged(EST002ACT000)

        ' Obtiene el número de registros actualizados
        Dim RegistrosActualizados As Integer = 0

        ' Define la sentencia
        Dim Sentencia As String = LIT_VACIO

        ' Crea el objeto para la conexión a la base de datos
        Dim MySqlConectar = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        ' Crea la transacción
        Dim Transacción As MySqlTransaction = Nothing
        ' Crea el comando SQL
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConectar, Transacción)

        Try
            ' Abre la conexión
            MySqlConectar.Open()

            ' Marca inicio de transacción
            Transacción = MySqlConectar.BeginTransaction()

            ' Obtiene la sentencia
            Sentencia = GetSentenciaUpdate()

            ' An unchanged record gives an empty statement. The transaction is then rolled back
            ' and 0 is returned.
            If Sentencia <> LIT_VACIO Then
                ' Indica el Texto del Comando
                MySqlComando.CommandText = Sentencia

                ' Agrega los parámetros para el comando
                MySqlComando.Parameters.Clear()
                ' The original values are bound under names with PrefijoRegistroOriginal appended,
                ' and the current values under the plain names. Both sets therefore coexist in one
                ' command without their names clashing, which matters when Código itself was
                ' edited.
                AddParámetros(MySqlComando, RegistroOriginal, PrefijoRegistroOriginal)
                AddParámetros(MySqlComando, Me)

                ' Ejecuta la modificación del registro
                RegistrosActualizados = MySqlComando.ExecuteNonQuery()

                ' Confirma la transacción
                Transacción.Commit()

                ' The snapshot is taken after Commit, so a second UpdateRecord without new edits
                ' finds no difference and executes nothing. On failure the old snapshot stays and
                ' the same changes can be sent again.
                InicializaRegistro()
            Else
                ' Revoca la transacción
                Transacción.Rollback()
            End If

        Catch ExcepciónMySql As MySqlException
            ' Revoca la transacción
            If Transacción IsNot Nothing Then Transacción.Rollback()

            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw ExcepciónMySql
        Catch Excepción As Exception
            ' Revoca la transacción
            If Transacción IsNot Nothing Then Transacción.Rollback()

            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw Excepción
        Finally
            ' Cierra el comando SQL
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

            ' Libera la transacción
            If Transacción IsNot Nothing Then Transacción.Dispose()

            ' Desasocia la conexión
            If MySqlConectar IsNot Nothing Then MySqlConectar.Dispose()
        End Try

        ' Indica que se ha terminado de ejecutar la sentencia
        RaiseEvent EstatusChanged(LIT_VACIO)

        Return RegistrosActualizados

    End Function

#End Region

#Region "DeleteRecord : Borra el registro de la tabla spro [REG001(15)]"

    ''' <summary>
    ''' Borra el registro de la tabla spro
    ''' </summary>
    ''' <returns>
    ''' Número de registros borrados
    ''' </returns>
    Public Function DeleteRecord() As Integer
        ' Indica que se ha iniciado el Proceso
        RaiseEvent EstatusChanged(EST002BRR000)

        ' Obtiene el número de registros borrados
        Dim RegistrosBorrados As Integer = 0

        ' Obtiene la sentencia para borrar el registro
        Dim Sentencia As String = GetSentenciaDelete()

        ' With an empty statement no connection is opened and 0 is returned, though the start and
        ' end statuses are still raised.
        If Sentencia <> LIT_VACIO Then
            ' Crea el objeto para la conexión a la base de datos
            Dim MySqlConectar = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            ' Crea la transacción
            Dim Transacción As MySqlTransaction = Nothing
            ' Crea el comando SQL
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConectar, Transacción)

            ' Agrega los parámetros para el comando
            MySqlComando.Parameters.Clear()
            ' The delete binds the current values of Me, not RegistroOriginal, so edits made after
            ' loading change which values the statement receives.
            AddParámetros(MySqlComando, Me)

            Try
                ' Abre la conexión
                MySqlConectar.Open()

                ' Marca inicio de transacción
                Transacción = MySqlConectar.BeginTransaction()

                ' Ejecuta el borrado del registro
                RegistrosBorrados = MySqlComando.ExecuteNonQuery()

                ' Confirma la transacción
                Transacción.Commit()

            Catch ExcepciónMySql As MySqlException
                ' Revoca la transacción
                If Transacción IsNot Nothing Then Transacción.Rollback()

                ' Indica que el proceso ha terminado con error
                RaiseEvent EstatusChanged(EST002ELG000Error)

                Throw ExcepciónMySql
            Catch Excepción As Exception
                ' Revoca la transacción
                If Transacción IsNot Nothing Then Transacción.Rollback()

                ' Indica que el proceso ha terminado con error
                RaiseEvent EstatusChanged(EST002ELG000Error)

                Throw Excepción
            Finally
                ' Cierra el comando SQL
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                ' Libera la transacción
                If Transacción IsNot Nothing Then Transacción.Dispose()

                ' Desasocia la conexión
                If MySqlConectar IsNot Nothing Then MySqlConectar.Dispose()
            End Try
        End If

        ' Indica que se ha terminado de ejecutar la sentencia
        RaiseEvent EstatusChanged(LIT_VACIO)

        Return RegistrosBorrados

    End Function

#End Region

#End Region

#End Region

End Class

''' <summary>
''' Define la colección de registros de la tabla Productos [COL002]
''' </summary>
Public Class Colección
    Inherits List(Of Registro)

#Region "EventosEstatusChanged"

#Region "Declaración"

    ''' <summary>
    ''' Follows the same sequence as Registro: a start status, then either an error status before
    ''' the exception propagates or LIT_VACIO on normal completion.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

#End Region

#End Region

#Region "Funciones y Procedimientos Públicos"

#Region "Instancia"

#Region "Actualizar/Borrar Registros"

#Region "DeleteRecords : Borra los registro sucesivamente [COL002(6)]"

    ''' <summary>
    ''' Borra los registros
    ''' </summary>
    ''' <returns>
    ''' Número de Registros borrados
    ''' </returns>
    Public Function DeleteRecords() As Integer
        ' Indica que se ha iniciado el Proceso
        RaiseEvent EstatusChanged(EST002ELG000Borrando)

        ' Obtiene el número de registros borrados con éxito
        Dim RegistrosBorrar As Integer = 0

        ' Define la sentencia
        Dim Sentencia As String = LIT_VACIO

        ' Verifica que haya al menos un registro
        If Count > 0 Then
            ' Crea el objeto para la conexión a la base de datos
            Dim MySqlConectar = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            ' Crea la transacción
            Dim Transacción As MySqlTransaction = Nothing
            ' Crea el comando SQL
            Dim MySqlComando As MySqlCommand = Nothing

            ' All deletions share one transaction. If any of them fails, every one is rolled back
            ' and the collection keeps all its items, because Clear runs only after Commit.
            Try
                ' Abre la conexión
                MySqlConectar.Open()

                ' Marca inicio de transacción
                Transacción = MySqlConectar.BeginTransaction()

                ' Instancia el objeto Comando y lo asocia a la conexión abierta y a la transacción
                MySqlComando = New MySqlCommand(Sentencia, MySqlConectar, Transacción)

                ' One command object is reused for every record, with its parameters cleared and
                ' rebound each time. The returned total is the sum of rows affected, which can
                ' differ from Count when a record matches no row or several.
                For Each reg In Me
                    ' Obtiene la sentencia para borrar el registro
                    Sentencia = Registro.GetSentenciaDelete()

                    If Sentencia <> LIT_VACIO Then
                        ' Borra los parámetros del comando
                        MySqlComando.Parameters.Clear()

                        ' Agrega los valores para borrar
                        Registro.AddParámetros(MySqlComando, reg)

                        MySqlComando.CommandText = Sentencia
                        ' ExecuteNonQuery returns the rows affected by this one delete, so the
                        ' running total grows only when a record matched.
                        RegistrosBorrar += MySqlComando.ExecuteNonQuery()
                    End If
                Next reg

                ' Confirma la transacción
                Transacción.Commit()

                ' Borra los elementos
                Clear()

            Catch ExcepciónMySql As MySqlException
                ' Revoca la transacción
                If Transacción IsNot Nothing Then Transacción.Rollback()

                ' Indica que el proceso ha terminado con error
                RaiseEvent EstatusChanged(EST002ELG000Error)

                Throw ExcepciónMySql
            Catch Excepción As Exception
                ' Revoca la transacción
                If Transacción IsNot Nothing Then Transacción.Rollback()

                ' Indica que el proceso ha terminado con error
                RaiseEvent EstatusChanged(EST002ELG000Error)

                Throw Excepción
            Finally
                ' Cierra el comando SQL
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                ' Desasocia la conexión
                If MySqlConectar IsNot Nothing Then MySqlConectar.Dispose()
            End Try
        End If

        ' Indica que se ha terminado de ejecutar la sentencia
        RaiseEvent EstatusChanged(LIT_VACIO)

        ' For an empty collection no connection is opened and 0 is returned.
        Return RegistrosBorrar

    End Function

#End Region

#End Region

#Region "Obtener Registros"

#Region "FillRecords : Llena la colección de Registros de la tabla spro [COL002(2)]"

    ''' <summary>
    ''' Llena la colección de Registros de la tabla spro
    ''' </summary>
    ''' <returns>
    ''' Número de Registros obtenidos de la tabla spro
    ''' </returns>
    ''' <param name="Parámetros">Lista de parámetros para agregar a la cláusula Where</param>
    Public Function FillRecords(Optional Parámetros As Parámetros = Nothing) As Integer
        ' Indica que se ha iniciado el Proceso
        RaiseEvent EstatusChanged(EST002ELG000)

        ' Obtiene el número de registros obtenidos
        Dim RegistrosObtenidos As Integer = 0

        ' Borra los registros de la colección
        Clear()

        ' Obtiene la sentencia
        Dim Sentencia As String = Registro.GetSentenciaSelect(EST002CAM001, Parámetros)

        ' Crea el objeto para la conexión a la base de datos
        Dim MySqlConectar = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        ' Crea el comando SQL
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConectar)
        ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)
        ' Crea el lector de registros
        Dim MySqlLeerRegistros As MySqlDataReader = Nothing

        Try
            ' Abre la conexión
            MySqlConectar.Open()

            ' Carga el lector de registros
            MySqlLeerRegistros = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            ' Each row gets its own Registro. The collection was cleared before the query, so
            ' after success it holds only this result. If reading fails partway, it holds the rows
            ' added before the failure.
            While MySqlLeerRegistros.Read
                ' Crea el objeto encargado de leer un registro de la colección
                Dim Registro As New Registro

                ' Llena el objeto Registro con los datos obtenidos
                Registro.FillRecordFromDataReader(MySqlLeerRegistros)
                ' Each loaded record gets its snapshot at once, so UpdateRecords later writes only
                ' the fields edited after loading.
                Registro.InicializaRegistro()

                ' Agrega el objeto a la colección de Registros
                Add(Registro)
            End While

            ' Obtiene el número de registros obtenidos
            RegistrosObtenidos = Count

        Catch ExcepciónMySql As MySqlException
            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw ExcepciónMySql

        Catch Excepción As Exception
            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw Excepción
        Finally
            ' Cierra el lector de registros
            If MySqlLeerRegistros IsNot Nothing Then MySqlLeerRegistros.Close()

            ' Cierra el comando SQL
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConectar IsNot Nothing Then MySqlConectar.Dispose()
        End Try

        ' Indica que se ha terminado de ejecutar la sentencia
        RaiseEvent EstatusChanged(LIT_VACIO)

        ' Retorna el número de registros obtenidos
        Return RegistrosObtenidos

    End Function

#End Region

#Region "FillRecordsForFindRecord : Llena la colección de registros de la tabla spro según los criterios dados [COL002(3)]"

    ''' <summary>
    ''' Llena la colección de registros de la tabla spro según los criterios dados
    ''' </summary>
    ''' <param name="Parámetros">Lista de parámetros para agregar a la cláusula Where</param>
    Public Function FillRecordsForFindRecord(Optional Parámetros As Parámetros = Nothing) As DataTable
        ' Indica que se ha iniciado el Proceso
        RaiseEvent EstatusChanged(EST002ELG000)

        ' Define la colección
        Dim Colección As New DataTable

        ' Obtiene la sentencia
        Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(EST002CAM002, Parámetros)

        ' Crea el objeto para la conexión a la base de datos
        Dim MySqlConectar = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        ' Crea el comando SQL
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConectar)
        ' Crea el lector de registros
        Dim MySqlLeerRegistros As MySqlDataReader = Nothing

        ' DataTable.Load takes its column names from the select list, including any AS aliases in
        ' it. A query with no rows gives an empty table.
        Try
            ' Abre la conexión
            MySqlConectar.Open()

            ' Carga el lector de registros
            MySqlLeerRegistros = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            ' Carga la colección de registros
            Colección.Load(MySqlLeerRegistros)

        Catch ExcepciónMySql As MySqlException
            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw ExcepciónMySql

        Catch Excepción As Exception
            ' Indica que el proceso ha terminado con error
            RaiseEvent EstatusChanged(EST002ELG000Error)

            Throw Excepción
        Finally
            ' Cierra el lector de registros
            If MySqlLeerRegistros IsNot Nothing Then MySqlLeerRegistros.Close()

            ' Cierra el comando SQL
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConectar IsNot Nothing Then MySqlConectar.Dispose()
        End Try

        ' Indica que se ha terminado de ejecutar la sentencia
        RaiseEvent EstatusChanged(LIT_VACIO)

        ' A new DataTable is returned; this search neither fills nor clears the collection itself.
        Return Colección

    End Function

#End Region

#Region "UpdateRecords : Actualiza una Colección de Registros en las tablas [COL002(5)]"

    ''' <summary>
    ''' Actualiza una Colección de Registros en las tablas
    ''' </summary>
    ''' <returns>
    ''' Número de registros Afectados
    ''' </returns>
    Public Function UpdateRecords() As Integer
        ' Indica que se ha iniciado el Proceso
        RaiseEvent EstatusChanged(EST002ELG000Iniciado)

        ' Obtiene el número de registros actualizados con éxito
        Dim RegistrosActualizados As Integer = 0

        ' Define la sentencia
        Dim Sentencia As String = LIT_VACIO

        ' Verifica que haya al menos un registro
        If Count > 0 Then
            ' Crea el objeto para la conexión a la base de datos
            Dim MySqlConectar = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            ' Crea la transacción
            Dim Transacción As MySqlTransaction = Nothing
            ' Crea el comando SQL
            Dim MySqlComando As MySqlCommand = Nothing

            ' One transaction covers the whole collection, so a failure in any record rolls back
            ' every update made before it.
            Try
                ' Abre la conexión
                MySqlConectar.Open()

                ' Marca inicio de transacción
                Transacción = MySqlConectar.BeginTransaction()

                ' Instancia el objeto Comando y lo asocia a la conexión abierta y a la transacción
                MySqlComando = New MySqlCommand(Sentencia, MySqlConectar, Transacción)

                ' Actualiza cada elemento
                For Each reg In Me
                    ' Obtiene la sentencia
                    Sentencia = reg.GetSentenciaUpdate()

                    ' Records without changes give LIT_VACIO and are skipped, so the total counts
                    ' only rows touched by changed records.
                    If Sentencia <> LIT_VACIO Then
                        ' Borra los parámetros del comando
                        MySqlComando.Parameters.Clear()

                        ' Agrega los parámetros para el comando
                        Registro.AddParámetros(MySqlComando, reg.RegistroOriginal, PrefijoRegistroOriginal)
                        Registro.AddParámetros(MySqlComando, reg)

                        ' Indica el Texto del Comando
                        MySqlComando.CommandText = Sentencia

                        ' Ejecuta la modificación del registro
                        RegistrosActualizados += MySqlComando.ExecuteNonQuery()
                    End If
                Next reg

                ' Confirma la transacción
                Transacción.Commit()

                ' Guarda los registros originales
                For Each reg In Me
                    ' Snapshots are refreshed only after Commit. After a rollback every record
                    ' still compares against its old values, so the same call can be repeated with
                    ' the same changes.
                    reg.InicializaRegistro()
                Next reg

            Catch ExcepciónMySql As MySqlException
                ' Revoca la transacción
                If Transacción IsNot Nothing Then Transacción.Rollback()

                ' Indica que el proceso ha terminado con error
                RaiseEvent EstatusChanged(EST002ELG000Error)

                Throw ExcepciónMySql
            Catch Excepción As Exception
                ' Revoca la transacción
                If Transacción IsNot Nothing Then Transacción.Rollback()

                ' Indica que el proceso ha terminado con error
                RaiseEvent EstatusChanged(EST002ELG000Error)

                Throw Excepción
            Finally
                ' Cierra el comando SQL
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                ' Desasocia la conexión
                If MySqlConectar IsNot Nothing Then MySqlConectar.Dispose()
            End Try
        End If

        ' Indica que se ha terminado de ejecutar la sentencia
        RaiseEvent EstatusChanged(LIT_VACIO)

        Return RegistrosActualizados
    End Function

#End Region

#End Region

#End Region

#End Region

End Class
End Namespace
