' Loads creditor records from MySQL, either into this list or into a DataTable for lookup screens.
' Both functions get their SQL from shared methods of Registro and open a new connection from the
' global connection string. They report progress through EstatusChanged: "Obteniendo datos..."
' before the query, "ERROR" just before rethrowing, and an empty string after success. Each call
' creates and disposes its own connection, command and reader, so no database state carries over
' between calls.
Namespace Database.Módulos.Bancos.Acreedores
Public Class Colección
    Inherits List(Of Registro)

#Region "Eventos"

    Event EstatusChanged(Estatus As String)

#End Region

    ''' <summary>
    ''' The list is cleared before the query runs. If an exception occurs after rows were added, the
    ''' records read so far stay in the list. The return value is the number of records loaded, and
    ''' it is 0 when the query returns no rows.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer

        Dim xValor As Integer

        RaiseEvent EstatusChanged("Obteniendo datos...")

        xValor = 0

        ' Vacia los elementos de la colección.
        Clear()

        ' Obtiene la sentencia SQL.
        Dim xSQL As String = Acreedores.Registro.GetSentenciaSelect(, Parámetros)
        Dim xConnection As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
        Dim xCommand As New MySql.Data.MySqlClient.MySqlCommand(xSQL, xConnection)
        Dim xDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try

            xConnection.Open()
            ' With CloseConnection, closing the reader in Finally also closes the connection, and
            ' the connection is then disposed as well.
            xDataReader = xCommand.ExecuteReader(CommandBehavior.CloseConnection)

            ' Lee los registros.
            While xDataReader.Read()
                ' Each row gets a new Registro. Its fields are filled from the reader's current
                ' row before InicializaRegistro is called and the record is added.
                Dim xRegistro As New Acreedores.Registro
                ' Obtiene los datos.
                xRegistro.FillRecordFromDataReader(xDataReader)
                ' Inicializa el registro.
                xRegistro.InicializaRegistro()
                ' Agrega el registro a la colección.
                Add(xRegistro)
            End While

            xValor = Count

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' On failure the status becomes "ERROR" and the exception propagates, so the closing
            ' empty-status event below is never raised.
            RaiseEvent EstatusChanged("ERROR")
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged("ERROR")
            Throw ex
        Finally
            If xDataReader IsNot Nothing Then xDataReader.Close()
            If xCommand IsNot Nothing Then xCommand.Dispose()
            If xConnection IsNot Nothing Then xConnection.Dispose()
        End Try

        RaiseEvent EstatusChanged("")

        Return xValor

    End Function

    ''' <summary>
    ''' Leaves this list untouched and returns a new DataTable whose columns come from the
    ''' find-record query. The table is empty when no rows match.
    ''' </summary>
    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable

        Dim xValor As DataTable

        RaiseEvent EstatusChanged("Obteniendo datos...")

        ' Crea datatable temporal.
        xValor = New DataTable

        ' Obtiene la sentencia SQL.
        Dim xSQL As String = Acreedores.Registro.GetSentenciaSelectForFindRecord(, Parámetros)
        Dim xConnection As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
        Dim xCommand As New MySql.Data.MySqlClient.MySqlCommand(xSQL, xConnection)
        Dim xDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try

            xConnection.Open()
            xDataReader = xCommand.ExecuteReader(CommandBehavior.CloseConnection)

            xValor.Load(xDataReader)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged("ERROR")
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged("ERROR")
            Throw ex
        Finally
            If xDataReader IsNot Nothing Then xDataReader.Close()
            If xCommand IsNot Nothing Then xCommand.Dispose()
            If xConnection IsNot Nothing Then xConnection.Dispose()
        End Try

        RaiseEvent EstatusChanged("")

        Return xValor

    End Function

End Class
End Namespace
