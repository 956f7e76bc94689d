' Loads rows of the comapl table in two ways: as a list of Registro objects, or as a DataTable for
' a record search. Both methods get their SELECT text from Registro's shared helpers and open
' their own MySQL connection from the global connection settings. They read with
' CommandBehavior.CloseConnection, so closing the reader also closes the connection, and Finally
' releases the reader, command and connection. EstatusChanged reports progress: a working message
' at the start, an error message before any exception is rethrown, and an empty string on success.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones

Namespace Database.Módulos.Compras.Aplicaciones
Public Class Colección
    Inherits List(Of Registro)

    Public Event EstatusChanged(ByVal Estatus As String)

#Region "Métodos de acceso a Métodos y Variables compartidas del Registro relacionado"

    ''' <summary>
    ''' Clears the list before querying, so a failure partway through leaves only the rows read so
    ''' far. Returns the number of Registro objects added, which is 0 when no row matches.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer

        RaiseEvent EstatusChanged(Mensajes.GRLMSG1001)

        FillRecords = 0

        Clear()

        Dim SentenciaSQL As String = Registro.GetSentenciaSelect(CamposSelect, Parámetros)
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try

            MySqlConexión.Open()
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Do While DataReader.Read
                Dim Tabla As New Registro()
                Tabla.FillRecordFromDataReader(DataReader)
                ' Snapshots each loaded row so that its later GetSentenciaUpdate call writes only
                ' the columns changed since loading.
                Tabla.InicializaRegistro()
                Add(Tabla)
            Loop

            FillRecords = Count

        Catch MySQLEx As MySqlException

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw MySQLEx

        Catch Ex As Exception

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw Ex

        Finally

            If Not DataReader Is Nothing Then DataReader.Close()
            If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
            MySqlConexión.Dispose()

        End Try

        RaiseEvent EstatusChanged(Cadena.Vacía)

    End Function

    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable

        RaiseEvent EstatusChanged(Mensajes.GRLMSG1001)

        FillRecordsForFindRecord = New DataTable

        Dim SentenciaSQL As String = Registro.GetSentenciaSelectForFindRecord(CamposSelectForFindRecord, Parámetros)
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try

            MySqlConexión.Open()
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            ' DataTable.Load creates one column per selected column, so the table's column names
            ' come from the SELECT list, including any AS aliases.
            FillRecordsForFindRecord.Load(DataReader)

        Catch MySQLEx As MySqlException

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw MySQLEx

        Catch Ex As Exception

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw Ex

        Finally

            If Not DataReader Is Nothing Then DataReader.Close()
            If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
            MySqlConexión.Dispose()

        End Try

        RaiseEvent EstatusChanged(Cadena.Vacía)

    End Function

#End Region
End Class
End Namespace
