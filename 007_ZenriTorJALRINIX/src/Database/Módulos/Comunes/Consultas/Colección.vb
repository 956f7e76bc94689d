Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Comunes.Consultas

  '''*************************************************************************************************************************************************************
  ''' <summary>
  ''' Define una colección de registro de la tabla <see cref="Estructura.TableName"></see>.
  ''' </summary>
  ''' <creationDate>2017/04/25</creationDate>
  '''*************************************************************************************************************************************************************
  Public Class Colección
    Inherits List(Of Registro)

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Se desencadena cuando cambia el estatus del componente.
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    '''*************************************************************************************************************************************************************
    Public Event EstatusChanged(ByVal Estatus As String)

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Inicializa la clase.
    ''' </summary>
    ''' <creationDate>2017/04/25</creationDate>
    '''*************************************************************************************************************************************************************
    Public Sub New()

      MyBase.New()

    End Sub

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Llena la colección con los registros obtenidos de la Base de Datos.
    ''' </summary>
    ''' <param name="FullRecords">
    ''' Define si se consultan todos los detalles de los registros (principal y foráneos),
    ''' cuando es False sólo se obtiene la información principal
    ''' </param>
    ''' <param name="Parámetros">Cuando es Nothing se toma los valores dafault.</param>
    ''' <returns>Devuelve un valor numérico entero que indica la cantidad de registros afectados por el Select.</returns>
    ''' <creationDate>2016/11/10</creationDate>
    ''' <lastUpdateDate>2017/01/07</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Function FillRecords(FullRecords As Boolean, Optional Parámetros As Parámetros = Nothing) As Integer

      RaiseEvent EstatusChanged(EstatusConsultandoRegistros)

      Dim RecordsAffected = 0
      ' The list is emptied before the query. If the query fails, the collection is left empty
      ' rather than holding rows from a previous fill.
      Me.Clear()
      Dim MySqlStatement = Registro.GetSentenciaSelect(FullRecords, ConsultaPorEstatusPareceNoPresupuestados, Parámetros)

      Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando = New MySqlCommand(MySqlStatement, MySqlConexión)

      Dim MySqlDataReader As MySqlDataReader = Nothing

      Try

        MySqlConexión.Open()
        ' With CloseConnection, closing the reader in Finally also closes the connection.
        MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

        While (MySqlDataReader.Read())

          ' A new instance per row keeps each item independent. Each one also gets its own
          ' RegistroOriginal snapshot taken right after it is filled.
          Dim Registro As New Registro
          Registro.FillRecordFromDataReader(MySqlDataReader)
          Registro.InicializaRegistro()

          Me.Add(Registro)

        End While

        ' The list was cleared at the start, so its count equals the number of rows read.
        RecordsAffected = Me.Count

      Catch MySqlException As MySqlException
        RaiseEvent EstatusChanged(EstatusError)

        Throw MySqlException
      Catch Exception As Exception
        RaiseEvent EstatusChanged(EstatusError)

        Throw Exception
      Finally
        If Not MySqlDataReader Is Nothing Then MySqlDataReader.Close()
        If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
      End Try

      RaiseEvent EstatusChanged(String.Empty)

      Return RecordsAffected

    End Function

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Llena la DataTable con los registros obtenidos de la Base de Datos.
    ''' </summary>
    ''' <param name="FullRecords">
    ''' Define si se consultan todos los detalles de los registros (principal y foráneos),
    ''' cuando es False sólo se obtiene la información principal
    ''' </param>
    ''' <param name="Parámetros">Cuando es Nothing se toma los valores dafault.</param>
    ''' <returns>Devuelve la DataTable con los registros obtenidos por el Select.</returns>
    ''' <creationDate>2017/10/25</creationDate>
    '''*************************************************************************************************************************************************************
    Public Function FillRecordsForFindRecord(FullRecords As Boolean, Optional Parámetros As Parámetros = Nothing) As DataTable

      RaiseEvent EstatusChanged(EstatusConsultandoRegistros)

      ' Each call returns a new DataTable. If the query fails, the exception propagates and no
      ' partly loaded table is returned.
      FillRecordsForFindRecord = New DataTable
      Dim MySqlStatement = Registro.GetSentenciaSelectForFindRecord(FullRecords, Parámetros)

      Dim MySqlConexión = New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlComando = New MySqlCommand(MySqlStatement, MySqlConexión)

      Dim MySqlDataReader As MySqlDataReader = Nothing

      Try

        MySqlConexión.Open()
        MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

        ' Load reads the reader to the end. The table's column names come from the aliases in the
        ' select's field list.
        FillRecordsForFindRecord.Load(MySqlDataReader)

      Catch MySqlException As MySqlException
        RaiseEvent EstatusChanged(EstatusError)

        Throw MySqlException
      Catch Exception As Exception
        RaiseEvent EstatusChanged(EstatusError)

        Throw Exception
      Finally
        If Not MySqlDataReader Is Nothing Then MySqlDataReader.Close()
        If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
        If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
      End Try

      ' There is no explicit Return. The table assigned to the function name is the value
      ' returned.
      RaiseEvent EstatusChanged(String.Empty)

    End Function

  End Class
End Namespace
