' Loads seller records from MySQL, either into this list as Registro objects or into a DataTable
' for a search grid. Both methods open a new connection from the global connection string and run
' a SELECT built by Registro. They close the reader, command and connection in Finally. Progress
' is reported through EstatusChanged: a loading caption first, an empty string on success, and a
' failure caption before any exception is rethrown.
Namespace Database.Módulos.Ventas.Vendedores

    Public Class Colección
        Inherits List(Of Registro)

        Public Event EstatusChanged(Estatus As String)

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Llena la lista basada en criterios de selección
        ''' </summary>
        Public Function FillRecords(Optional Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(DatosExtraídosCaption)
            Dim RecordsAffected As Integer = 0
            ' The list is cleared before querying, so it holds only rows from this call; if a read
            ' fails partway, the rows already added stay in the list.
            Clear()
            Dim Sentencia As String = Registro.GetSentenciaSelect(TodosOrderBy, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlLector As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection ties the connection to the reader, so closing the reader in
                ' Finally also closes the connection.
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlLector.Read
                    Dim Registro As New Registro
                    Registro.FillRecordFromDataReader(MySqlLector)
                    ' InicializaRegistro runs only after FillRecordFromDataReader has set the
                    ' row's values, and before the record joins the list.
                    Registro.InicializaRegistro()
                    Add(Registro)
                Loop
                ' Equals Count after the loop, which is zero when the query returns no rows; on an
                ' exception the method never reaches its return.
                RecordsAffected = Count
            Catch MySqlExcepción As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(DatosNoExtraídosCaption)
                Throw MySqlExcepción
            Catch Excepción As Exception
                RaiseEvent EstatusChanged(DatosNoExtraídosCaption)
                Throw Excepción
            Finally
                If MySqlLector IsNot Nothing Then
                    MySqlLector.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            ' Reached only on success, since both Catch blocks rethrow; after a failure the
            ' failure caption remains the last status raised.
            RaiseEvent EstatusChanged(String.Empty)
            Return RecordsAffected
        End Function

        ''' <summary>
        ''' Unlike FillRecords, this leaves the list untouched and returns a new DataTable whose
        ''' columns follow the query's result set.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional Parámetros As Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(DatosExtraídosCaption)
            Dim DataTable As New DataTable
            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(TodosOrderByForFindRecord, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlLector As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Load consumes the whole reader in one call, so rows here never become Registro
                ' objects.
                DataTable.Load(MySqlLector)
            Catch MySqlExcepción As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(DatosNoExtraídosCaption)
                Throw MySqlExcepción
            Catch Excepción As Exception
                RaiseEvent EstatusChanged(DatosNoExtraídosCaption)
                Throw Excepción
            Finally
                If MySqlLector IsNot Nothing Then
                    MySqlLector.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(String.Empty)
            Return DataTable
        End Function

    End Class

End Namespace
