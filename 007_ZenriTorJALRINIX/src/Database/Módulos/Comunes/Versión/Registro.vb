Namespace Database.Módulos.Comunes.Versión

    ''' <summary>
    ''' Entidad de la tabla <see cref="TableName">verfin</see>.
    ''' </summary>
    Public Class Registro
        Inherits Estructura
#Region "ToString"
        '''-------------------------------------------------------------------------------
        ''' <summary>
        ''' Representación en String del objeto.
        ''' </summary>
        '''-------------------------------------------------------------------------------
        Public Overrides Function ToString() As String
            ' The text is Mayor, then Tabuladores(1), then Menor. For example, 2 and 5 give "2",
            ' the Tabuladores(1) text, then "5".
            Return Me.Mayor & Tabuladores(1) & +Me.Menor
        End Function

#End Region

#Region "Eventos"

        '''-------------------------------------------------------------------------------
        ''' <summary>
        ''' Evento que retorna el estatus de las operaciones con ejecuciones en el servidor.
        ''' </summary>
        '''-------------------------------------------------------------------------------
        ''' <param name="Estatus">Estatus de la operación que se está realizando.</param>
        '''-------------------------------------------------------------------------------
        Public Event EstatusChanged(ByVal Estatus As String)

#End Region

#Region "Propiedades"

        '''-------------------------------------------------------------------------------
        ''' <summary>
        ''' Representación del objeto en la Base de Datos.
        ''' </summary>
        '''-------------------------------------------------------------------------------
        Public Property RegistroOriginal As Registro

#End Region

#Region "Constructor"

        '''-------------------------------------------------------------------------------
        ''' <summary>
        ''' Crea una nueva instancia de la clase <see cref="Registro">Registro</see>.
        ''' </summary>
        '''-------------------------------------------------------------------------------
        Public Sub New()
            ' Assigning Nothing resets each property to its type's default value.
            Me.Mayor = Nothing
            Me.Menor = Nothing
        End Sub

#End Region

#Region "Clonar"

        '''-------------------------------------------------------------------------------
        ''' <summary>
        ''' Clona el objeto actual hacia otra instancia de la clase <see cref="Registro">Registro</see>.
        ''' </summary>
        ''' <param name="Destino">Instancia de la clase donde se desea clonar el objeto
        ''' (<see cref="Registro">Registro</see>).</param>
        '''-------------------------------------------------------------------------------
        Public Sub Clonar(ByRef Destino As Registro)
            ' Destino is replaced by a new instance, so the caller's variable is repointed and any
            ' object it referenced before is left untouched. The clone's own RegistroOriginal
            ' stays Nothing.
            Destino = New Registro
            With Destino
                .Mayor = Me.Mayor
                .Menor = Me.Menor
            End With
        End Sub

        '''-------------------------------------------------------------------------------
        ''' <summary>
        ''' Inicializa la propiedad RegistroOriginal.
        ''' </summary>
        '''-------------------------------------------------------------------------------
        Public Sub InicializaRegistro()
            ' Passing a property ByRef makes VB copy the new instance back into RegistroOriginal.
            ' The snapshot is therefore a separate object, and later edits to Me do not change it.
            Me.Clonar(Me.RegistroOriginal)
        End Sub

#End Region

#Region "FindRecord"

#Region "GetColumnasForFindRecord"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Determina las columnas que permiten realizar la búsqueda de registros.
        ''' </summary>
        ''' <returns>Columnas que permiten realizar la búsqueda de registros.</returns>
        ''' -------------------------------------------------------------------------------
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Dim Columnas As New List(Of Core.Database.Bases.Columna)

            ' Mayor.
            Columnas.Add(New Core.Database.Bases.Columna With {
                             .Texto = "Mayor", .Campo = "Mayor",
                             .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha,
                             .Formato = Formatos.Versión})

            ' Menor.
            Columnas.Add(New Core.Database.Bases.Columna With {
                             .Texto = "Menor", .Campo = "Menor",
                             .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha,
                             .Formato = Formatos.Versión})

            Return Columnas
        End Function

#End Region

#End Region

#Region "FillRecord"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' AddParámetros los parámetros correspondientes al objeto hacia el comando SQL.
        ''' </summary>
        ''' <param name="MySqlComando">Comando SQL hacia donde se desea aregar las parámetros.</param>
        ''' <param name="Objeto"><see cref="Registro">Registro</see> fuente de donde se obtendrá
        ''' el registro.</param>
        ''' <param name="Sufijo">Sufijo para el nombre de las columnas.</param>
        ''' -------------------------------------------------------------------------------
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                ' Mayor goes under ModeloRef and Menor under FabricanteRef. These names plus
                ' Sufijo must match the placeholders built in GetSentenciaInsert and
                ' GetSentenciaUpdate.
                MySqlComando.Parameters.AddWithValue(ModeloRef & Sufijo, .Mayor)
                MySqlComando.Parameters.AddWithValue(FabricanteRef & Sufijo, .Menor)
            End With
        End Sub

#End Region

#Region "Select"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Determina la sentencia SQL para SELECT.
        ''' </summary>
        ''' <param name="ListaCampos">Lista de campos a seleccinar.</param>
        ''' <param name="Parámetros">Parámetros para WHERE.</param>
        ''' <returns>Sentencia para SELECT</returns>
        ''' -------------------------------------------------------------------------------
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "ver_may,ver_men", Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            ' Every SELECT variant appends FiltroSQLComunGrupoEmpresarial after the field list, so
            ' the filter text must begin with a separator the field list does not already supply.
            GetSentenciaSelect = Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM " & TableName & " " & FiltroSQLComunGrupoEmpresarial, Parámetros, , True)
        End Function

#Region "FindRecord"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Determina la sentencia SQL para SELECT.
        ''' </summary>
        ''' <param name="ListaCamposForFindRecord">Lista de campos a seleccinar.</param>
        ''' <param name="Parámetros">Parámetros para WHERE.</param>
        ''' <returns>Sentencia para SELECT</returns>
        ''' -------------------------------------------------------------------------------
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "ver_may AS Mayor,ver_men AS Menor",
                                               Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            ' The aliases Mayor and Menor are required because FillRecordFromDataReader reads
            ' columns by those names, and GetColumnasForFindRecord uses the same names as Campo.
            GetSentenciaSelectForFindRecord = Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForFindRecord & " FROM " & TableName & " " & FiltroSQLComunGrupoEmpresarial, Parámetros, , True)
        End Function

#End Region

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Determina la sentencia SQL para SELECT.
        ''' </summary>
        ''' <returns>Sentencia SQL.</returns>
        ''' -------------------------------------------------------------------------------
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            GetSentenciaSelectForReports = Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForReports & " FROM " & TableName & " " & FiltroSQLComunGrupoEmpresarial, Parámetros, , True)
        End Function

#End Region

#Region "Insert"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Determina la sentencia SQL para INSERT.
        ''' </summary>
        ''' <returns>Sentencia para INSERT</returns>
        ''' -------------------------------------------------------------------------------
        Public Shared Function GetSentenciaInsert() As String
            Return InserteEn & TableName & ListaCampos & " " &
                   Valores & "(" & Param & ModeloRef & Coma & Param & FabricanteRef & ")" & Punto & coY
        End Function

#End Region

#Region "Delete"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Determina la sentencia SQL para DELETE.
        ''' </summary>
        ''' <returns>Sentencia para DELETE</returns>
        ''' -------------------------------------------------------------------------------
        Public Shared Function GetSentenciaDelete() As String
            ' The DELETE text always comes from constants, so DeleteRecord's Sin_Cambios check
            ' passes whenever this concatenation differs from that value.
            Return BorreDe & TableName & " " & FiltroSQLComunBorrar
        End Function

#End Region

#Region "Update"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Determina la sentencia SQL para UPDATE
        ''' </summary>
        ''' <returns>Sentencia para UPDATE</returns>
        ''' -------------------------------------------------------------------------------
        Public Function GetSentenciaUpdate() As String
            ' This returns Sin_Cambios when neither value differs from RegistroOriginal, and the
            ' callers then skip execution. RegistroOriginal must already be set, by FillRecord,
            ' AddRecord, UpdateRecord or InicializaRegistro, or reading its members throws
            ' NullReferenceException.
            GetSentenciaUpdate = Sin_Cambios
            If Me.Mayor <> Me.RegistroOriginal.Mayor OrElse
               Me.Menor <> Me.RegistroOriginal.Menor Then

                GetSentenciaUpdate = ActualiceA & TableName & ElConjunto
                If Me.Mayor <> Me.RegistroOriginal.Mayor Then
                    ' Only changed columns enter the SET list. For example, if only Mayor changed,
                    ' the text ends in "ver_may" & AsignaciónParam & ModeloRef before the trailing
                    ' separator is dropped.
                    GetSentenciaUpdate &= "ver_may" & AsignaciónParam & ModeloRef & Coma
                End If

                If Me.Menor <> Me.RegistroOriginal.Menor Then
                    GetSentenciaUpdate &= "ver_men" & AsignaciónParam & FabricanteRef & Coma
                End If

                ' This drops exactly one character, so it strips the separator left by the last
                ' SET assignment only while Coma is a single character.
                GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)
                ' UpdateRecord binds both the current values (no suffix) and the original ones
                ' (suffix ValorOriginalPorParam), so every parameter this WHERE text names must be
                ' one of those.
                GetSentenciaUpdate &= Database.WhereParam
            End If
        End Function

#End Region

#Region "DataBase"

#Region "FillRecord"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Llena las propiedades del objeto y lo ingresa en la lista si no se encuentra
        ''' presente.
        ''' </summary>
        ''' <param name="Parámetros">Parámetros para WHERE.</param>
        ''' <returns>Indica el número de registros afectados.</returns>
        ''' -------------------------------------------------------------------------------
        Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Dim Sentencia As String
            Dim SQLConection As MySql.Data.MySqlClient.MySqlConnection
            Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand
            Dim MySQLReader As MySql.Data.MySqlClient.MySqlDataReader

            'El inicio de la ejecución de un evento en el servidor
            RaiseEvent EstatusChanged(MsgLeyendoRegistros)

            ' Each row read overwrites Me and resets the snapshot, so with several rows the last
            ' row wins while the count includes them all. With zero rows, Me and RegistroOriginal
            ' are left as they were and 0 is returned.
            FillRecord = 0

            'Obtiene la sentencia
            Sentencia = GetSentenciaSelect(ListaCamposForFindRecord, Parámetros)
            SQLConection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, SQLConection)
            MySQLReader = Nothing
            Try

                'Realiza la consulta
                SQLConection.Open()
                ' Because of CloseConnection, closing the reader in Finally also closes the
                ' connection opened above; Finally disposes it when no reader exists.
                MySQLReader = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                While MySQLReader.Read

                    Me.FillRecordFromDataReader(MySQLReader)
                    Me.InicializaRegistro()
                    FillRecord += 1
                End While

            Catch MySqlException As MySql.Data.MySqlClient.MySqlException

                'El evento en donde ocurre errores
                RaiseEvent EstatusChanged(MsgError)
                ' The error status is raised before rethrowing, so MsgOk is only reached when the
                ' read succeeds.
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(MsgError)
                Throw Exception
            Finally
                If MySQLReader IsNot Nothing Then MySQLReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If SQLConection IsNot Nothing Then SQLConection.Dispose()
            End Try

            'El inicio de la ejecución de un evento en el servidor
            RaiseEvent EstatusChanged(MsgOk)

        End Function

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Llena las propiedades del objeto apartir del reader.
        ''' </summary>
        ''' <param name="DataReader">Ejemplar del objeto
        ''' <see cref="MySql.Data.MySqlClient.MySqlDataReader">MySql.Data.MySqlClient.MySqlDataReader</see>
        ''' que se está utilizando para leer el registro.</param>
        ''' -------------------------------------------------------------------------------
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)

            'Mayor.
            If Not IsDBNull(DataReader("Mayor")) Then
                ' On DBNull the property keeps its previous value, either from an earlier row or
                ' from the constructor, rather than being cleared.
                Me.Mayor = CType(DataReader("Mayor"), Short)
            End If

            'Menor.
            If Not IsDBNull(DataReader("Menor")) Then
                Me.Menor = CType(DataReader("Menor"), Short)
            End If
        End Sub

#End Region

#Region "AddRecord"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Agrega el objeto en el servidor.
        ''' </summary>
        ''' <returns>Indica el número de registros afectados.</returns>
        ''' -------------------------------------------------------------------------------
        Public Function AddRecord() As Integer
            Dim Sentencia As String
            Dim SQLConection As MySql.Data.MySqlClient.MySqlConnection
            Dim SQLTransaction As MySql.Data.MySqlClient.MySqlTransaction
            Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand

            'El inicio de la ejecución de un evento en el servidor
            RaiseEvent EstatusChanged(MsgAddRecord)

            'Inicializa valores
            AddRecord = 0

            'Obtiene la sentencia
            Sentencia = Sin_Cambios
            SQLConection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            SQLTransaction = Nothing
            MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, SQLConection, SQLTransaction)
            Try

                'Realiza la sentencia.
                SQLConection.Open()
                ' The transaction exists only from this point on, so a failure in Open leaves
                ' SQLTransaction as Nothing and the Catch blocks skip the rollback.
                SQLTransaction = SQLConection.BeginTransaction
                Sentencia = GetSentenciaInsert()
                ' When no statement results, the empty transaction is rolled back. The method then
                ' returns 0 and still reports MsgOk.
                If Sentencia <> Sin_Cambios Then

                    'AddParámetros los parámetros
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me, Sin_Cambios)

                    'Ejecuta la sentencia.
                    AddRecord = MySqlComando.ExecuteNonQuery
                    SQLTransaction.Commit()
                    ' The snapshot is refreshed only after Commit succeeds, so if the insert fails
                    ' RegistroOriginal still holds the earlier values.
                    Me.InicializaRegistro()
                Else
                    SQLTransaction.Rollback()
                End If
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException

                If SQLTransaction IsNot Nothing Then SQLTransaction.Rollback()
                'El evento en donde ocurre errores
                RaiseEvent EstatusChanged(MsgError)
                Throw MySqlException
            Catch Exception As Exception

                If SQLTransaction IsNot Nothing Then SQLTransaction.Rollback()
                RaiseEvent EstatusChanged(MsgError)
                Throw Exception
            Finally
                ' This disposes the command, then the transaction, then the connection. It runs on
                ' success and on failure alike, after any rollback in the Catch blocks.
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If SQLTransaction IsNot Nothing Then SQLTransaction.Dispose()
                If SQLConection IsNot Nothing Then SQLConection.Dispose()
            End Try

            'El inicio de la ejecución de un evento en el servidor
            RaiseEvent EstatusChanged(MsgOk)

        End Function

#End Region

#Region "UpdateRecord"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Actualiza las propiedades del objeto en el servidor.
        ''' </summary>
        ''' <returns>Indica el número de registros afectados.</returns>
        ''' -------------------------------------------------------------------------------
        Public Function UpdateRecord() As Integer
            Dim Sentencia As String
            Dim SQLConection As MySql.Data.MySqlClient.MySqlConnection
            Dim SQLTransaction As MySql.Data.MySqlClient.MySqlTransaction
            Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand

            'El inicio de la ejecución de un evento en el servidor
            RaiseEvent EstatusChanged(MsgUpdateRecord)

            'Inicializa valores
            UpdateRecord = 0

            'Obtiene la sentencia
            Sentencia = Sin_Cambios
            SQLConection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            SQLTransaction = Nothing
            MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, SQLConection, SQLTransaction)
            Try

                'Realiza la sentencia.
                SQLConection.Open()
                SQLTransaction = SQLConection.BeginTransaction
                ' The statement is built after the transaction starts. When nothing changed, the
                ' transaction is rolled back and 0 is returned with MsgOk.
                Sentencia = GetSentenciaUpdate()
                If Sentencia <> Sin_Cambios Then

                    'AddParámetros los parámetros
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' The original values are bound with their own suffix so they can coexist with
                    ' the current values below. ValorOriginalPorParam must differ from the suffix
                    ' used for the current values, or the two sets would share parameter names.
                    AddParámetros(MySqlComando, Me.RegistroOriginal, ValorOriginalPorParam)
                    AddParámetros(MySqlComando, Me, Sin_Cambios)

                    'Ejecuta la sentencia.
                    UpdateRecord = MySqlComando.ExecuteNonQuery
                    SQLTransaction.Commit()
                    ' Refreshing the snapshot after Commit makes the next GetSentenciaUpdate
                    ' compare against what is now stored, so repeating the call without edits
                    ' issues no UPDATE.
                    Me.InicializaRegistro()
                Else
                    SQLTransaction.Rollback()
                End If
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException

                If SQLTransaction IsNot Nothing Then SQLTransaction.Rollback()
                'El evento en donde ocurre errores
                RaiseEvent EstatusChanged(MsgError)
                Throw MySqlException
            Catch Exception As Exception

                If SQLTransaction IsNot Nothing Then SQLTransaction.Rollback()
                RaiseEvent EstatusChanged(MsgError)
                Throw Exception
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If SQLTransaction IsNot Nothing Then SQLTransaction.Dispose()
                If SQLConection IsNot Nothing Then SQLConection.Dispose()
            End Try

            'El inicio de la ejecución de un evento en el servidor
            RaiseEvent EstatusChanged(MsgOk)

        End Function

#End Region

#Region "DeleteRecord"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Elimina las propiedades del objeto en el servidor.
        ''' </summary>
        ''' <returns>Indica el número de registros afectados.</returns>
        ''' -------------------------------------------------------------------------------
        Public Function DeleteRecord() As Integer
            Dim Sentencia As String
            Dim SQLConection As MySql.Data.MySqlClient.MySqlConnection
            Dim SQLTransaction As MySql.Data.MySqlClient.MySqlTransaction
            Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand

            'El inicio de la ejecución de un evento en el servidor
            RaiseEvent EstatusChanged(MsgDeleteRecord)

            'Inicializa valores
            DeleteRecord = 0

            'Obtiene la sentencia
            Sentencia = GetSentenciaDelete()

            If Sentencia <> Sin_Cambios Then

                SQLConection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                SQLTransaction = Nothing
                MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, SQLConection, SQLTransaction)

                'AddParámetros los parámetros
                MySqlComando.Parameters.Clear()
                ' Only Me's current values are bound, with no suffix, so any parameter in
                ' FiltroSQLComunBorrar resolves to them and not to RegistroOriginal.
                AddParámetros(MySqlComando, Me, Sin_Cambios)

                'Realiza la sentencia.
                Try
                    SQLConection.Open()
                    SQLTransaction = SQLConection.BeginTransaction
                    DeleteRecord = MySqlComando.ExecuteNonQuery
                    ' No InicializaRegistro call follows the delete, so RegistroOriginal keeps the
                    ' values of the deleted row.
                    SQLTransaction.Commit()
                Catch MySqlException As MySql.Data.MySqlClient.MySqlException

                    If SQLTransaction IsNot Nothing Then SQLTransaction.Rollback()
                    'El evento en donde ocurre errores
                    RaiseEvent EstatusChanged(MsgError)
                    Throw MySqlException
                Catch Exception As Exception

                    If SQLTransaction IsNot Nothing Then SQLTransaction.Rollback()
                    RaiseEvent EstatusChanged(MsgError)
                    Throw Exception
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If SQLTransaction IsNot Nothing Then SQLTransaction.Dispose()
                    If SQLConection IsNot Nothing Then SQLConection.Dispose()
                End Try

            End If

            'El inicio de la ejecución de un evento en el servidor
            RaiseEvent EstatusChanged(MsgOk)

        End Function

#End Region

#End Region

    End Class

End Namespace
