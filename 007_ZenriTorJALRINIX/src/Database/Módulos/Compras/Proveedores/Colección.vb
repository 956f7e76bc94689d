' Loads supplier rows from MySQL, either into this list as Registro objects or into a DataTable
' for searches. Both methods follow one pattern: announce the start through EstatusChanged, get
' the SELECT text from Registro, open a connection from the global connection string, read, then
' close the reader, command and connection in Finally. On failure they raise the error status and
' rethrow, so the completion status is raised only after success.
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Compras.Proveedores
  Public Class Colección
    Inherits List(Of Registro)

    Public Delegate Sub EstatusChangedEventHandler(
        ByVal Estatus As String
    )
    Public Event EstatusChanged As EstatusChangedEventHandler

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Replaces the list contents with one Registro per returned row and returns how many were
    ''' loaded. Clear runs first and the exception is rethrown, so rows read before a failure stay
    ''' in the list.
    ''' </summary>
    Public Function FillRecords(
      Optional ByVal Parámetros As Core.Database.Parámetros = Nothing
    ) As Integer
      RaiseEvent EstatusChanged(JALRINIX.Cadenas.EjecutandoSentenciaSelect)

      FillRecords = 0
      MyBase.Clear()

      Dim Sentencia As String = Registro.GetSentenciaSelect(Recurso.Cadenas.TituloVencimientos, Parámetros)

      Dim Conexión As New MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim Comando As New MySqlCommand(Sentencia, Conexión)
      Dim DataReader As MySqlDataReader = Nothing

      Try
        Conexión.Open()
        ' CloseConnection ties the connection to the reader, so closing the reader in Finally also
        ' closes the connection.
        DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)

        Do While DataReader.Read
          Dim Registro As New Registro()
          Registro.FillRecordFromDataReader(DataReader)
          Registro.InicializaRegistro()
          MyBase.Add(Registro)
        Loop
        FillRecords = Me.Count

      Catch MySqlExeption As MySqlException
        RaiseEvent EstatusChanged(JALRINIX.Cadenas.ErrorAlEjecutarSentenciaSelect)
        Throw MySqlExeption
      Catch Exception As Exception
        RaiseEvent EstatusChanged(JALRINIX.Cadenas.ErrorAlEjecutarSentenciaSelect)
        Throw Exception
      Finally
        If DataReader IsNot Nothing Then DataReader.Close()
        If Comando IsNot Nothing Then Comando.Dispose()
        Conexión.Dispose()
      End Try

      RaiseEvent EstatusChanged(JALRINIX.Cadenas.SentenciaSelectEjecutada)
    End Function

    ''' <summary>
    ''' Returns the search result as a DataTable filled straight from the reader, leaving the list
    ''' itself unchanged.
    ''' </summary>
    Public Function FillRecordsForFindRecord(
      Optional ByVal Parámetros As Core.Database.Parámetros = Nothing
    ) As DataTable
      RaiseEvent EstatusChanged(JALRINIX.Cadenas.EjecutandoSentenciaSelect)

      FillRecordsForFindRecord = New DataTable

      Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Recurso.Cadenas.TituloVencimientos, Parámetros)

      Dim Conexión As New MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim Comando As New MySqlCommand(Sentencia, Conexión)
      Dim DataReader As MySqlDataReader = Nothing

      Try
        Conexión.Open()
        DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)
        FillRecordsForFindRecord.Load(DataReader)

      Catch MySqlExeption As MySqlException
        RaiseEvent EstatusChanged(JALRINIX.Cadenas.ErrorAlEjecutarSentenciaSelect)
        Throw MySqlExeption
      Catch Exception As Exception
        RaiseEvent EstatusChanged(JALRINIX.Cadenas.ErrorAlEjecutarSentenciaSelect)
        Throw Exception
      Finally
        If DataReader IsNot Nothing Then DataReader.Close()
        If Comando IsNot Nothing Then Comando.Dispose()
        Conexión.Dispose()
      End Try

      RaiseEvent EstatusChanged(JALRINIX.Cadenas.SentenciaSelectEjecutada)
    End Function

  End Class
End Namespace
