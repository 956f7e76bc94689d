' Loads, saves and deletes rows as a list of Registro objects over MySQL, and raises
' EstatusChanged before and after each operation so a caller can follow progress. Registro
' supplies every SQL statement and binds its parameters; this class opens a connection from the
' global connection string, runs the statements and manages the list. FillRecords builds the list
' that UpdateRecords and DeleteRecords later walk, each inside one transaction.
' FillRecordsForFindRecord returns a separate DataTable and leaves the list untouched. On any
' error SAT_LeerError is raised and the exception is rethrown, so the closing Estatus_Listo event
' is not raised.
Imports ZenriTor.Core.Database


Namespace Database.Módulos.Ventas.Documentos.SAT

Public Class Colección
  Inherits List(Of Registro)

  ''' <summary>
  ''' Raised with a status constant at the start of each operation, with Estatus_Listo on success,
  ''' or with SAT_LeerError before an exception propagates.
  ''' </summary>
  Public Event EstatusChanged(Estatus As String)

  ''' <summary>
  ''' Returns the number of rows read, which equals Count because the list is cleared first. With no
  ''' rows it returns 0 and leaves the list empty.
  ''' </summary>
  Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer

    RaiseEvent EstatusChanged(SAT_Leyendo)

    Dim NumeroRegistros As Integer = 0

    ' The list is emptied before the query runs, so if a read fails partway the list keeps only
    ' the records added before the failure.
    Clear()

    Dim SQL As String = Registro.GetSentenciaSelect(Parámetros:=Parámetros)

    Dim MySQLConnection As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)

    Dim MySQLCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(cmdText:=SQL, connection:=MySQLConnection)

    Dim MySQLDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

    Try

      MySQLConnection.Open()

      ' CloseConnection makes closing the reader close the connection too; the Finally block still
      ' disposes both.
      MySQLDataReader = MySQLCommand.ExecuteReader(CommandBehavior.CloseConnection)

      Dim Registro As Registro

      While MySQLDataReader.Read

        ' Se crea el registro y se agrega a la colección.
        Registro = New Registro
        Registro.FillRecordFromDataReader(MySQLDataReader)
        ' Called on every loaded record, so UpdateRecords later works from a freshly initialised
        ' record.
        Registro.InicializaRegistro()
        Me.Add(Registro)

      End While

      NumeroRegistros = Me.Count

    Catch MySQLException As MySql.Data.MySqlClient.MySqlException

      RaiseEvent EstatusChanged(SAT_LeerError)

      Throw MySQLException

    Catch ExceptionNET As Exception

      RaiseEvent EstatusChanged(SAT_LeerError)

      Throw ExceptionNET

    Finally

      ' Runs on both success and failure; the Nothing checks cover a failure before ExecuteReader
      ' assigned the reader.
      If MySQLDataReader IsNot Nothing Then MySQLDataReader.Close()
      If MySQLCommand IsNot Nothing Then MySQLCommand.Dispose()
      If MySQLConnection IsNot Nothing Then MySQLConnection.Dispose()

    End Try

    RaiseEvent EstatusChanged(Estatus_Listo)

    Return NumeroRegistros

  End Function

  ''' <summary>
  ''' Loads the find-record query straight into a DataTable; with no rows the table comes back empty
  ''' but not Nothing.
  ''' </summary>
  Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable

    RaiseEvent EstatusChanged(SAT_Leyendo)

    Dim DataTable As New DataTable

    Dim SQL As String = Registro.GetSentenciaSelectForFindRecord(Parámetros:=Parámetros)

    Dim MySQLConnection As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)

    Dim MySQLCommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(cmdText:=SQL, connection:=MySQLConnection)

    Dim MySQLDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

    Try

      MySQLConnection.Open()

      MySQLDataReader = MySQLCommand.ExecuteReader(CommandBehavior.CloseConnection)

      DataTable.Load(MySQLDataReader)

    Catch MySQLException As MySql.Data.MySqlClient.MySqlException

      RaiseEvent EstatusChanged(SAT_LeerError)

      Throw MySQLException

    Catch ExceptionNET As Exception

      RaiseEvent EstatusChanged(SAT_LeerError)

      Throw ExceptionNET

    Finally

      If MySQLDataReader IsNot Nothing Then MySQLDataReader.Close()
      If MySQLCommand IsNot Nothing Then MySQLCommand.Dispose()
      If MySQLConnection IsNot Nothing Then MySQLConnection.Dispose()

    End Try

    RaiseEvent EstatusChanged(Estatus_Listo)

    Return DataTable

  End Function

  ''' <summary>
  ''' Runs one update per record inside a single transaction and returns the total rows affected. An
  ''' empty list opens no connection and returns 0.
  ''' </summary>
  Public Function UpdateRecords() As Integer

    RaiseEvent EstatusChanged(SAT_Guardando)

    Dim NumeroRegistros As Integer = 0

    ' Estatus_Listo doubles as the "no statement" marker: a record whose GetSentenciaUpdate
    ' returns that value is skipped.
    Dim SQL As String = Estatus_Listo

    If Me.Count > 0 Then

      Dim MySQLConnection As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)

      Dim MySQLTransaction As MySql.Data.MySqlClient.MySqlTransaction = Nothing

      Dim MySQLCommand As MySql.Data.MySqlClient.MySqlCommand = Nothing

      Try

        MySQLConnection.Open()

        MySQLTransaction = MySQLConnection.BeginTransaction

        ' One command is reused for every record; only its text and parameters change per
        ' iteration.
        MySQLCommand = New MySql.Data.MySqlClient.MySqlCommand(cmdText:=SQL, connection:=MySQLConnection, transaction:=MySQLTransaction)

        For Each Registro As Registro In Me

          SQL = Registro.GetSentenciaUpdate

          If SQL <> Estatus_Listo Then

            ' Parameters are cleared each time because the reused command still holds the previous
            ' record's values. The original values are bound under UPDATE_ByPk, then the current
            ' values.
            MySQLCommand.Parameters.Clear()
            Registro.AddParámetros(MySQLCommand, Registro.RegistroOriginal, UPDATE_ByPk)
            Registro.AddParámetros(MySQLCommand, Registro, Estatus_Listo)
            MySQLCommand.CommandText = SQL

            NumeroRegistros += MySQLCommand.ExecuteNonQuery

          End If

        Next

        ' The record reset below runs only after a successful commit; after a rollback the records
        ' keep their state from before the call.
        MySQLTransaction.Commit()

        ' Se inicializan los registros a su valor original.
        For Each Registro As Registro In Me
          Registro.InicializaRegistro()
        Next

      Catch MySQLException As MySql.Data.MySqlClient.MySqlException

        ' Rolls back every update already run in this call, so either all records are written or
        ' none are.
        If MySQLTransaction IsNot Nothing Then MySQLTransaction.Rollback()

        RaiseEvent EstatusChanged(SAT_LeerError)

        Throw MySQLException

      Catch ExceptionNET As Exception

        If MySQLTransaction IsNot Nothing Then MySQLTransaction.Rollback()

        RaiseEvent EstatusChanged(SAT_LeerError)

        Throw ExceptionNET

      Finally

        If MySQLCommand IsNot Nothing Then MySQLCommand.Dispose()
        If MySQLConnection IsNot Nothing Then MySQLConnection.Dispose()

      End Try

    End If

    RaiseEvent EstatusChanged(Estatus_Listo)

    Return NumeroRegistros

  End Function

  ''' <summary>
  ''' Deletes each record inside one transaction and returns the total rows affected; an empty list
  ''' returns 0 without connecting.
  ''' </summary>
  Public Function DeleteRecords() As Integer

    RaiseEvent EstatusChanged(SAT_Eliminando)

    Dim NumeroRegistros As Integer = 0

    Dim SQL As String = Estatus_Listo

    If Me.Count > 0 Then

      Dim MySQLConnection As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)

      Dim MySQLTransaction As MySql.Data.MySqlClient.MySqlTransaction = Nothing

      Dim MySQLCommand As MySql.Data.MySqlClient.MySqlCommand = Nothing

      Try

        MySQLConnection.Open()

        MySQLTransaction = MySQLConnection.BeginTransaction

        MySQLCommand = New MySql.Data.MySqlClient.MySqlCommand(cmdText:=SQL, connection:=MySQLConnection, transaction:=MySQLTransaction)

        For Each Registro As Registro In Me

          SQL = Registro.GetSentenciaDelete

          If SQL <> Estatus_Listo Then

            MySQLCommand.Parameters.Clear()
            ' Only the record's current values are bound, unlike the update path, which also binds
            ' RegistroOriginal.
            Registro.AddParámetros(MySQLCommand, Registro, Estatus_Listo)
            MySQLCommand.CommandText = SQL

            NumeroRegistros += MySQLCommand.ExecuteNonQuery

          End If

        Next

        MySQLTransaction.Commit()

        ' The list is cleared only after the commit; if any delete fails, the rollback leaves all
        ' records in both the database and the list.
        Me.Clear()

      Catch MySQLException As MySql.Data.MySqlClient.MySqlException

        If MySQLTransaction IsNot Nothing Then MySQLTransaction.Rollback()

        RaiseEvent EstatusChanged(SAT_LeerError)

        Throw MySQLException

      Catch ExceptionNET As Exception

        If MySQLTransaction IsNot Nothing Then MySQLTransaction.Rollback()

        RaiseEvent EstatusChanged(SAT_LeerError)

        Throw ExceptionNET

      Finally

        If MySQLCommand IsNot Nothing Then MySQLCommand.Dispose()
        If MySQLConnection IsNot Nothing Then MySQLConnection.Dispose()

      End Try

    End If

    RaiseEvent EstatusChanged(Estatus_Listo)

    Return NumeroRegistros

  End Function

End Class

End Namespace
