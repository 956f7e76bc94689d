Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database

Namespace Database.Módulos.Inventarios.Documentos
  ''' <summary>
  ''' Loads invdoc documents for the working branch into this list of Registro, optionally with
  ''' their lines. It raises EstatusChanged with loading, error and finished texts around each read.
  ''' </summary>
  Public Class Colección
    Inherits System.Collections.Generic.List(Of Registro)
    Public Event EstatusChanged(ByVal Estatus As String)
    ''' <summary>
    ''' Clears the list before reading, so a query with no rows leaves it empty. It returns the
    ''' number of documents loaded. Errors raise ErrorAlCargar and are rethrown, so CargaTerminada
    ''' is raised only after a successful read.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing, Optional FillRenglones As Boolean = False) As Integer
      RaiseEvent EstatusChanged(My.Application.Traduccion.Cargando)

      FillRecords = 0

      Clear()

      Dim SentenciaSQL As String = Registro.GetSentenciaSelect(My.Globales.ModuleName, Parámetros)

      Dim MySqlConnection = New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlCommand = New MySqlCommand(SentenciaSQL, MySqlConnection)
      ' The select text filters on idoc_suc = @SucursalDeTrabajo, so this parameter must be bound
      ' before the reader runs.
      MySqlCommand.Parameters.AddWithValue("@SucursalDeTrabajo", ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código)
      Dim MySqlDataReader As MySqlDataReader = Nothing
      Try
        MySqlConnection.Open()
        MySqlDataReader = MySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
        While MySqlDataReader.Read()
          Dim Registro As Registro = New Registro()

          Registro.FillRecordFromDataReader(MySqlDataReader)
          ' Takes a RegistroOriginal snapshot of each row, so GetSentenciaUpdate reports no
          ' changes until the document is edited.
          Registro.InicializaRegistro()

          Add(Registro)
        End While

        ' Lines are loaded with one query per document, after the reader loop has read every
        ' header. Each query matches that document's branch, type and folio.
        If FillRenglones Then
          For Each ReglaDeNegocios As Registro In Me
            Dim Renglones As Renglones.Colección = ReglaDeNegocios.Renglones
            Dim Parámetros2 As Core.Database.Parámetros = New Core.Database.Parámetros()
            Parámetros2.Where = My.Globales.idoc_suc & Database.Registro.IGUAL_QUE & ReglaDeNegocios.Sucursal.Código & Database.Registro.SEPARADOR & My.Globales.idoc_tip & Database.Registro.IGUAL_QUE & ReglaDeNegocios.Tipo.Código & Database.Registro.SEPARADOR & My.Globales.idoc_fol & Database.Registro.IGUAL_QUE & ReglaDeNegocios.Folio & My.Globales.SQL_Condicíon_SoloRegistrosActivos
            Parámetros2.OrderBy = My.Globales.irdoc_fol
            Renglones.FillRecords(Parámetros2)
          Next
        End If

        ' The return value counts headers only, never their lines.
        FillRecords = Me.Count
      Catch ex As MySqlException
        RaiseEvent EstatusChanged(My.Application.Traduccion.ErrorAlCargar)
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(My.Application.Traduccion.ErrorAlCargar)
        Throw ex
      Finally
        ' Closing the reader also closes the connection because of
        ' CommandBehavior.CloseConnection. The command and connection are then disposed on both
        ' the success and error paths.
        If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
        If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
        If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
      End Try

      RaiseEvent EstatusChanged(My.Application.Traduccion.CargaTerminada)
    End Function

    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable
      RaiseEvent EstatusChanged(My.Application.Traduccion.Cargando)

      FillRecordsForFindRecord = New DataTable

      Dim SentenciaSQL As String = Registro.GetSentenciaSelectForFindRecord(My.Globales.FindRecordPrefixAlias, Parámetros)

      Dim MySqlConnection = New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
      Dim MySqlCommand = New MySqlCommand(SentenciaSQL, MySqlConnection)
      Dim MySqlDataReader As MySqlDataReader = Nothing
      Try
        MySqlConnection.Open()
        MySqlDataReader = MySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
        ' Load reads the whole reader, so the Finally block only has to close it.
        FillRecordsForFindRecord.Load(MySqlDataReader)
      Catch ex As MySqlException
        RaiseEvent EstatusChanged(My.Application.Traduccion.ErrorAlCargar)
        Throw ex
      Catch ex As Exception
        RaiseEvent EstatusChanged(My.Application.Traduccion.ErrorAlCargar)
        Throw ex
      Finally
        If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
        If MySqlCommand IsNot Nothing Then MySqlCommand.Dispose()
        If MySqlConnection IsNot Nothing Then MySqlConnection.Dispose()
      End Try

      RaiseEvent EstatusChanged(My.Application.Traduccion.CargaTerminada)
    End Function

  End Class
End Namespace
