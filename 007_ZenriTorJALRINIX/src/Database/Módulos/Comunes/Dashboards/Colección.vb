' Loads rows of the dashboards table from MySQL in one of two forms: as Registro objects in this
' list, or as a DataTable for a find-record lookup. Both methods get their SELECT text from
' Registro and open a new connection from the global connection settings. They release the reader,
' command and connection in Finally. EstatusChanged reports progress: Cargando at the start, then
' Errores before any exception is rethrown, or Listo only after a completed read.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Namespace Database.Módulos.Comunes.Dashboards
Public Class Colección
    Inherits List(Of Registro)

    ''' <summary>
    ''' Carries one of the Constantes.Estatus values. Handlers run synchronously, before loading
    ''' continues.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

    Public Function FillRecords(FullRecords As Boolean, Optional Parámetros As Parámetros = Nothing) As Integer
        Dim RecordsCount As Integer = 0
        RaiseEvent EstatusChanged(Constantes.Estatus.Cargando)
        ' The list is emptied before the query runs. If the query fails, the list holds only the
        ' rows added before the error, not its earlier contents.
        Clear()
        Dim SentenciaSQL As String = Database.Módulos.Comunes.Dashboards.Registro.GetSentenciaSelect(FullRecords,, Parámetros)
        Dim Conexión As New MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
        Dim Comando As New MySqlCommand(SentenciaSQL, Conexión)
        Dim Lectura As MySqlDataReader = Nothing
        Try
            Conexión.Open()
            ' CloseConnection makes Lectura.Close in Finally also close the connection. Dispose
            ' then releases it.
            Lectura = Comando.ExecuteReader(CommandBehavior.CloseConnection)
            While Lectura.Read()
                Dim Modelo As New Database.Módulos.Comunes.Dashboards.Registro
                ' Each row becomes a new Registro and goes through InicializaRegistro before it is
                ' added, so every stored item has passed both steps.
                Modelo.FillRecordFromDataReader(Lectura)
                Modelo.InicializaRegistro()
                Add(Modelo)
            End While
            ' Count is read after the loop, so the result equals the rows loaded. An empty result
            ' returns 0 and leaves an empty list.
            RecordsCount = Count
        Catch MySqlEx As MySqlException
            RaiseEvent EstatusChanged(Constantes.Estatus.Errores)
            Throw MySqlEx
        Catch ex As Exception
            RaiseEvent EstatusChanged(Constantes.Estatus.Errores)
            Throw ex
        Finally
            If Lectura IsNot Nothing Then
                Lectura.Close()
            End If
            If Comando IsNot Nothing Then
                Comando.Dispose()
            End If
            Conexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(Constantes.Estatus.Listo)
        Return RecordsCount
    End Function

    ''' <summary>
    ''' Unlike FillRecords, this leaves the list untouched and returns the rows as a DataTable whose
    ''' columns come from the find-record SELECT.
    ''' </summary>
    Public Function FillRecordsForFindRecord(FullRecords As Boolean, Optional Parámetros As Parámetros = Nothing) As DataTable
        RaiseEvent EstatusChanged(Constantes.Estatus.Cargando)
        Dim TablaResultados As New DataTable
        Dim SentenciaSQL As String = Database.Módulos.Comunes.Dashboards.Registro.GetSentenciaSelectForFindRecord(FullRecords, Parámetros)
        Dim Conexión As New MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
        Dim Comando As New MySqlCommand(SentenciaSQL, Conexión)
        Dim Lectura As MySqlDataReader = Nothing
        Try
            Conexión.Open()
            Lectura = Comando.ExecuteReader(CommandBehavior.CloseConnection)
            ' Load reads the reader to its end. Column names and types follow the SQL result.
            TablaResultados.Load(Lectura)
        Catch MySqlEx As MySqlException
            RaiseEvent EstatusChanged(Constantes.Estatus.Errores)
            Throw MySqlEx
        Catch ex As Exception
            RaiseEvent EstatusChanged(Constantes.Estatus.Errores)
            Throw ex
        Finally
            If Lectura IsNot Nothing Then
                Lectura.Close()
            End If
            If Comando IsNot Nothing Then
                Comando.Dispose()
            End If
            Conexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(Constantes.Estatus.Listo)
        Return TablaResultados
    End Function


End Class
End Namespace
