' Loads classification rows from MySQL either into this list of Registro objects or into a
' DataTable for a search window. Both methods build the SELECT through Registro's shared statement
' builders, open a new connection from the global connection settings, and read it with a reader
' that closes that connection when the reader is closed. Status text is reported through
' EstatusChanged: a searching message first, an error message before any exception is rethrown,
' and the empty resource after a successful load.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Inventarios.Clasificaciones
    Public Class Colección

        Inherits List(Of Registro)

        ''' <summary>
        ''' Listeners get the searching message at the start of each load and the error message on
        ''' failure; the final empty message is raised only when no exception escapes.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#Region "Propiedades"
#End Region

#Region "Constructores"

        Public Sub New()

        End Sub

#End Region

#Region "Funciones públicas"
        ''' <summary>Carga en la colección los registros que cumplen con los parámetros</summary> 
        Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(My.Resources.Buscando)
            FillRecords = 0
            ' Clearing first makes each call replace the contents, not append to them; if reading
            ' fails partway, the rows added before the failure stay in the list.
            Clear()

            Dim MySqlSentencia As String = Registro.GetSentenciaSelect(My.Resources.ListaCampos, Parámetros)
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlDataReader.Read
                    Dim Registro As New Registro
                    Registro.FillRecordFromDataReader(MySqlDataReader)
                    ' Each item gets its own RegistroOriginal snapshot, so later
                    ' GetSentenciaUpdate or UpdateRecord calls on that item compare against the
                    ' values just read.
                    Registro.InicializaRegistro()
                    Add(Registro)
                Loop
                ' The list was cleared above, so its size equals the number of rows read; 0 when
                ' nothing matches.
                FillRecords = Me.Count
            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw Exception
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Vacio)
        End Function
        ''' <summary>Obtiene una tabla con los registros para la ventana Buscar Registro</summary> 
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(My.Resources.Buscando)
            FillRecordsForFindRecord = New DataTable

            Dim MySqlSentencia As String = Registro.GetSentenciaSelectForFindRecord(My.Resources.ListaCamposForFindRecord, Parámetros)
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Load takes the table's columns from the reader's result columns; with no
                ' matching rows the returned table has no rows but is still not Nothing.
                FillRecordsForFindRecord.Load(MySqlDataReader)
            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw Exception
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Vacio)
        End Function
#End Region

    End Class
End Namespace
