' Loads rows of the rubros table into memory through the Registro type, either as a list of
' Registro objects that this class itself holds or as a DataTable for find-record grids. Both
' methods build their SQL with Registro's shared statement builders and Estructura's column lists,
' and each call opens its own connection. Progress is reported through EstatusChanged: Conectando
' at the start, Falló just before an error is rethrown, and Vacío only after a successful finish.
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core.Database

Namespace Database.Módulos.Bancos.Configuración.Rubros

  Public Class Colección
    Inherits List(Of Registro)

    ' Eventos públicos
    Public Event EstatusChanged(ByVal Estatus As String)

    ' Métodos públicos
    Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer

      ' Si ya tiene definido un evento de escucha
      RaiseEvent EstatusChanged(Estatus.Conectando)
      Dim R As Integer = 0
      ' The list is emptied before querying, so each call replaces the previous contents; if the
      ' read fails partway, the rows added before the failure stay in the list.
      Me.Clear()
      Dim MySqlCadena As String = Registro.GetSentenciaSelect(Estructura.ListaCampos,
                                                              Parámetros)
      Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(MySqlCadena, MySqlConexión)
      ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)
      Dim DataReader As MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()
        ' CloseConnection makes closing the reader also close the connection, so the Finally block
        ' releases both through the reader before disposing command and connection.
        DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        Do While DataReader.Read
          ' Procedemos a crear el objeto y a añadirlo a la lista
          Dim Objeto As New Registro
          Objeto.FillRecordFromDataReader(DataReader)
          ' Snapshotting each loaded row into RegistroOriginal gives later updates a baseline, so
          ' a row left untouched yields no UPDATE statement.
          Objeto.InicializaRegistro()
          Add(Objeto)
        Loop
        R = Count
      Catch ExceptionMySql As MySqlException
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw ExceptionMySql
      Catch Exception As Exception
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw Exception
      Finally
        If DataReader IsNot Nothing Then DataReader.Close()
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(Estatus.Vacío)
      Return R
    End Function

    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable

      ' Si ya tiene definido un evento de escucha
      RaiseEvent EstatusChanged(Estatus.Conectando)
      Dim R As New DataTable
      Dim MySqlCadena As String = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForFindRecord,
                                                                           Parámetros)
      Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando As New MySqlCommand(MySqlCadena, MySqlConexión)
      Dim DataReader As MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()
        DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        ' Load builds the table's columns from the reader, so they carry the aliases Código and
        ' Nombre from ListaCamposForFindRecord rather than the raw field names.
        R.Load(DataReader)
      Catch ExceptionMySql As MySqlException
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw ExceptionMySql
      Catch Exception As Exception
        RaiseEvent EstatusChanged(Estatus.Falló)
        Throw Exception
      Finally
        If DataReader IsNot Nothing Then DataReader.Close()
        If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(Estatus.Vacío)
      Return R
    End Function

  End Class

End Namespace
