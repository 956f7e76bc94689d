' Loads and saves rows of the avisos table, each pairing a Catálogo and a Código with a Condición
' enum value and an e-mail address. Colección fills either a list of Registro objects or a
' DataTable from a MySql query built by Registro's shared select builders. Each Registro it loads
' gets a snapshot through InicializaRegistro. Registro.UpdateRecord saves one record inside a
' transaction, binding the snapshot and the current values as two parameter sets. Depending on the
' e-mail value and on the update's row count, it deletes the row, updates it, or updates and then
' inserts. Each database method raises EstatusChanged when it starts, raises hlq before rethrowing
' a failure, and raises hen's value after success.
Namespace Database.Módulos.Comunes.Avisos

    ''' <summary>
    ''' A List of Registro that fills itself from the database through FillRecords.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

        Public Event EstatusChanged(ByVal Estatus As String)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Returns the number of rows loaded, which equals Count after success. The select uses hmw
        ''' as its field list, and FillRecordFromDataReader reads columns by name, so a column
        ''' missing from that list makes the read throw.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(hlo)

            FillRecords = 0
            ' The list is cleared before the query runs, so after a failure it is empty or only
            ' partly filled and never holds the previous result.
            Me.Clear()

            'Obtenemos la sentencia SQL base
            Dim Sql As String = Registro.GetSentenciaSelect(hmw, Parámetros)
            Dim mySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sql, mySqlConexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try
                'Abrimos la conexión
                mySqlConexión.Open()
                ' With CloseConnection, closing the reader in Finally also closes the connection.
                ' Finally also disposes the connection itself, even when no reader was created.
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                'Recorremos el DataReader
                Dim Objeto As Registro
                While DataReader.Read
                    Objeto = New Registro
                    Objeto.FillRecordFromDataReader(DataReader)
                    ' Each loaded record gets its own snapshot, so a later UpdateRecord on it can
                    ' bind its original values.
                    Objeto.InicializaRegistro()
                    Me.Add(Objeto)
                End While

                FillRecords = Me.Count
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                ' The status event fires before the rethrow, so listeners see hlq while the caller
                ' gets the exception. The hen event at the end is then skipped.
                RaiseEvent EstatusChanged(hlq)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(hlq)
                Throw Exception
            Finally
                'Eliminamos el datareader
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                'Eliminamos el comando
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                'Eliminamos la conexión
                mySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(hen)
        End Function

        ''' <summary>
        ''' Returns the rows as a DataTable whose columns come from the hmx field list, instead of
        ''' Registro objects, so no snapshots are taken.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(hlo)

            FillRecordsForFindRecord = New DataTable

            'Obtenemos la sentencia SQL base
            Dim Sql As String = Registro.GetSentenciaSelectForFindRecord(hmx, Parámetros)
            Dim mySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sql, mySqlConexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try
                'Abrimos la conexión
                mySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' DataTable.Load reads the reader to its end, so no loop is needed. On failure the
                ' exception propagates and the caller never receives the partly loaded table.
                FillRecordsForFindRecord.Load(DataReader)
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(hlq)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(hlq)
                Throw Exception
            Finally
                'Eliminamos el datareader
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                'Eliminamos el comando
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                'Eliminamos la conexión
                mySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(hen)
        End Function
    End Class

    ''' <summary>
    ''' Holds the field-list constants for the avisos table and the four values. The ForFindRecord
    ''' and ForReports lists rename the avi_ columns to the property names, and the report lists add
    ''' an Avisos_ prefix.
    ''' </summary>
    Public Class Estructura

        Public Const TableName As String = "avisos"

        '*
        '* Sentencia SQL que contiene los campos del registro/objeto
        '*
        Public Const ListaCampos As String = "avi_cat,avi_cod,avi_con,avi_ema"

        '*
        '* Sentencia SQL que contiene la lista de campos para la funcionalidad de consultar registros
        '*
        Public Const ListaCamposForFindRecord As String = "avi_cat AS Catálogo,avi_cod AS Código,avi_con AS Condición,avi_ema AS CorreoElectrónico"

        '*
        '* Sentencia SQL que contiene los campos usado en la selección masiva para los reportes
        '*
        Public Const ListaCamposForReports As String = "avi_cat AS Avisos_Catálogo,avi_cod AS Avisos_Código,avi_con AS Avisos_Condición,avi_ema AS Avisos_CorreoElectrónico"

        '
        '* Lista de campos con alias (ver comentario en la parte de abajo)
        '*
        Public Const ListaCamposWithAlias As String = "[Alias].avi_cat,[Alias].avi_cod,[Alias].avi_con,[Alias].avi_ema"

        '
        '* Campos de la tabla con alias, usado cuando se requiere hacer un self join a la misma tabla
        '
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].avi_cat AS [Alias]_Catálogo,[Alias].avi_cod AS [Alias]_Código,[Alias].avi_con AS [Alias]_Condición,[Alias].avi_ema AS [Alias]_CorreoElectrónico"

        '*
        '* Sentencia SQL que contiene la lista de campos con alias para la selección para reportes
        '*
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].avi_cat AS [Alias]_Avisos_Catálogo,[Alias].avi_cod AS [Alias]_Avisos_Código,[Alias].avi_con AS [Alias]_Avisos_Condición,[Alias].avi_ema AS [Alias]_Avisos_CorreoElectrónico"

        Private _Catálogo As String
        Private _Código As String
        ''' <summary>
        ''' Condición is an enum. It is stored through the avi_con column and converted from the
        ''' reader's value when loaded.
        ''' </summary>
        Private _Condición As JALRINIX.Módulos.Enumeraciones.TipoCondiciónAvisoEnum
        Private _CorreoElectrónico As String

        Public Property Catálogo() As String
            Get
                Return _Catálogo
            End Get
            Set(ByVal value As String)
                _Catálogo = value
            End Set
        End Property

        Public Property Código() As String
            Get
                Return _Código
            End Get
            Set(ByVal value As String)
                _Código = value
            End Set
        End Property

        Public Property Condición() As JALRINIX.Módulos.Enumeraciones.TipoCondiciónAvisoEnum
            Get
                Return _Condición
            End Get
            Set(ByVal value As JALRINIX.Módulos.Enumeraciones.TipoCondiciónAvisoEnum)
                _Condición = value
            End Set
        End Property

        Public Property CorreoElectrónico() As String
            Get
                Return _CorreoElectrónico
            End Get
            Set(ByVal value As String)
                _CorreoElectrónico = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds the RegistroOriginal snapshot, the SQL builders, and loading and saving for a single
    ''' record. UpdateRecord binds the snapshot's values, so the record must have been loaded with
    ''' FillRecord or had InicializaRegistro called before it is saved.
    ''' </summary>
    Public Class Registro
        Inherits Estructura
        Public Event EstatusChanged(Estatus As String)

        Private _RegistroOriginal As Registro
        Public Property RegistroOriginal() As Registro
            Get
                Return _RegistroOriginal
            End Get
            Set(value As Registro)
                _RegistroOriginal = value
            End Set
        End Property

        ''' <summary>
        ''' Condición starts at AlGenerarPago and the text fields start at hen()'s value.
        ''' FillRecordFromDataReader keeps these defaults for any NULL column.
        ''' </summary>
        Public Sub New()
            With Me
                .Catálogo = hen()
                .Código = hen()
                .Condición = JALRINIX.Módulos.Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarPago
                .CorreoElectrónico = hen()
            End With
        End Sub

        ''' <summary>
        ''' Copies all four values into a new instance that replaces the caller's variable. The
        ''' copy's RegistroOriginal stays unset.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Catálogo = Me.Catálogo
                .Código = Me.Código
                .Condición = Me.Condición
                .CorreoElectrónico = Me.CorreoElectrónico
            End With
        End Sub

        Public Sub InicializaRegistro()
            ' Passing the RegistroOriginal property ByRef makes Visual Basic write the new
            ' instance back through the setter when Clonar returns, which is how the snapshot is
            ' stored.
            Me.Clonar(RegistroOriginal)
        End Sub

        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Dim ResultadosColumnas As New List(Of Core.Database.Bases.Columna)
            ResultadosColumnas.Add(New Core.Database.Bases.Columna With {.Texto = "Catálogo", .Campo = pfj, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = hen()})
            ResultadosColumnas.Add(New Core.Database.Bases.Columna With {.Texto = "Código", .Campo = pfk, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = hen()})
            ' Only Condición is right-aligned, with format hjt. The Campo keys here are the same
            ' names FillRecordFromDataReader reads.
            ResultadosColumnas.Add(New Core.Database.Bases.Columna With {.Texto = "Condición", .Campo = pfl, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = hjt})
            ResultadosColumnas.Add(New Core.Database.Bases.Columna With {.Texto = "CorreoElectrónico", .Campo = pfn, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = hen()})

            Return ResultadosColumnas
        End Function

        ''' <summary>
        ''' Sufijo is appended to every parameter name, which lets UpdateRecord bind the snapshot
        ''' and the current values to one command without name clashes. Condición is passed as the
        ''' enum value, and AddWithValue infers the parameter type from it.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(pfo & Sufijo, .Catálogo)
                MySqlComando.Parameters.AddWithValue(kdd & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(pfp & Sufijo, .Condición)
                MySqlComando.Parameters.AddWithValue(pfq & Sufijo, .CorreoElectrónico)
            End With
        End Sub

        ''' <summary>
        ''' The parameter hides the constant of the same name, hence the Estructura qualifier on the
        ''' default. FillRecord and FillRecords pass hmw instead.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(ota & ListaCampos & pfr, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Appends the same pfr text as GetSentenciaSelect, so for equal Parámetros the two queries
        ''' differ only in their field list.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(ota & ListaCamposForFindRecord & pfr, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(pfs, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaInsert() As String
            Return pft
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return pfu
        End Function

        ''' <summary>
        ''' Returns pfv unchanged without comparing against RegistroOriginal, so UpdateRecord always
        ''' sends the same statement text whatever changed.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Return pfv
        End Function

        ''' <summary>
        ''' Loads into this instance rather than a new one. Each row read overwrites the fields and
        ''' resets the snapshot, so the record ends with the last row's values and the return value
        ''' counts the rows. Example: three matching rows return 3 and leave the third row loaded.
        ''' No rows return 0 and leave the fields and the snapshot as they were.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(otw)
            FillRecord = 0
            'Obtenemos la sentencia SQL base
            Dim Sql As String = GetSentenciaSelect(hmw, Parámetros)
            Dim mySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sql, mySqlConexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try
                'Abrimos la conexión
                mySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                'Recorremos el DataReader
                While DataReader.Read
                    Me.FillRecordFromDataReader(DataReader)
                    Me.InicializaRegistro()
                    FillRecord += 1
                End While
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(hlq)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(hlq)
                Throw Exception
            Finally
                'Eliminamos el datareader
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                'Eliminamos el comando
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                'Eliminamos la conexión
                mySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(hen)
        End Function

        ''' <summary>
        ''' Reads the columns named pfj, pfk, pfl and pfn. A NULL column leaves its field unchanged,
        ''' so the field keeps the constructor default or, inside a loop, the previous row's value.
        ''' Assigning these Object values to String and enum fields relies on Visual Basic's
        ''' implicit conversion.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            If Not IsDBNull(DataReader(pfj)) Then Me.Catálogo = DataReader(pfj)
            If Not IsDBNull(DataReader(pfk)) Then Me.Código = DataReader(pfk)
            If Not IsDBNull(DataReader(pfl)) Then Me.Condición = DataReader(pfl)
            If Not IsDBNull(DataReader(pfn)) Then Me.CorreoElectrónico = DataReader(pfn)
        End Sub

        ''' <summary>
        ''' Saves this record inside one transaction and returns the affected-row count of the last
        ''' statement run. The snapshot supplies the parameters with suffix hlu and the current
        ''' values supply those with suffix hen, so each statement can refer to both the old and the
        ''' new values.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(oty)
            UpdateRecord = 0

            'Creamos un comando
            Dim Sentencia As String = hen()
            Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim Transacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            ' Each branch below replaces the command text, so Sentencia here only gives the
            ' command a starting value.
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, Conexión, Transacción)

            Try
                'Abrimos la conexión
                Conexión.Open()

                'Iniciamos la transacción
                Transacción = Conexión.BeginTransaction

                'Revisamos si se hicieron actualizaciones
                '** Ejecutamos el Update
                Sentencia = GetSentenciaUpdate()

                'Revisamos si el aviso tiene correo electrónico
                If Me.CorreoElectrónico = hen() Then
                    'Como ya no existe el registro, hay que borrar el registro original de la base de datos
                    Sentencia = GetSentenciaDelete()
                    ' When the e-mail equals hen()'s value, the row is deleted instead of updated.
                    ' On this path the snapshot is not refreshed, unlike the update path.
                    MySqlComando.CommandText = Sentencia
                    ' Parameters are cleared before binding, so nothing left over from an earlier
                    ' use of the command is sent.
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me.RegistroOriginal, hlu)
                    AddParámetros(MySqlComando, Me, hen)
                    UpdateRecord = MySqlComando.ExecuteNonQuery
                    Transacción.Commit()
                Else
                    'Como ya existe el registro, actualizamos
                    Sentencia = GetSentenciaUpdate()
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, RegistroOriginal, hlu)
                    AddParámetros(MySqlComando, Me, hen)
                    UpdateRecord = MySqlComando.ExecuteNonQuery

                    'Si no hubo renglones afectados, intentamos insertar
                    If UpdateRecord = 0 Then
                        ' When the update changes no rows, the same command runs the insert. The
                        ' two parameter sets bound above are still attached and are reused.
                        Sentencia = GetSentenciaInsert()
                        MySqlComando.CommandText = Sentencia
                        UpdateRecord = MySqlComando.ExecuteNonQuery
                    End If

                    Transacción.Commit()
                    ' The snapshot is refreshed only after the commit succeeds. If the commit
                    ' throws, RegistroOriginal keeps the old values and a retry binds them again.
                    Me.InicializaRegistro()
                End If
            Catch MySqlException As MySql.Data.MySqlClient.MySqlException
                ' Transacción is still Nothing if opening the connection failed, so the rollback
                ' only runs once a transaction has begun.
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged(hlq)
                Throw MySqlException
            Catch Exception As Exception
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged(hlq)
                Throw Exception
            Finally
                'Eliminamos el comando
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If

                'Liberamos recursos de la transacción
                If Transacción IsNot Nothing Then
                    Transacción.Dispose()
                End If

                'Liberamos Recursos de la conexión
                If Conexión IsNot Nothing Then
                    Conexión.Dispose()
                End If
            End Try
            ' Reached only on success, since both catch blocks rethrow.
            RaiseEvent EstatusChanged(hen)
        End Function
    End Class

End Namespace
