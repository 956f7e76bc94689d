' Loads sales application rows from MySQL, either into this list as Registro objects or into a
' separate DataTable for lookups. Each method builds its SELECT through a shared Registro method
' and opens its own connection from the global connection string. Progress goes out through
' EstatusChanged: a wait caption first, a problems caption just before any exception is rethrown,
' and a ready caption only after success.
Namespace Database.Módulos.Ventas.Aplicaciones
    Public Class Colección
        Inherits List(Of Registro)
        Public Event EstatusChanged(Estatus As String)
        Public Sub New()
        End Sub
        Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(Lenguaje.CaptionAsString(Mensajes.Espere))
            FillRecords = 0
            ' The list is emptied before the query runs, so a failure leaves it empty or holding
            ' only the rows read before the error.
            Clear()
            Dim Sentencia As String = Nothing
            Sentencia = Registro.GetSentenciaSelect(Lenguaje.Spanish, Parámetros)
            Dim Conexión As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim Comando As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, Conexión)
            Dim Lector As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                Conexión.Open()
                ' CloseConnection ties the connection to the reader, so the Lector.Close in
                ' Finally also closes the connection before it is disposed.
                Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)
                While Lector.Read
                    Dim NuevoRegistro As Registro = New Registro()
                    ' Each row is copied into its record first and InicializaRegistro is called on
                    ' it afterwards, before the record joins the list.
                    NuevoRegistro.FillRecordFromDataReader(Lector)
                    NuevoRegistro.InicializaRegistro()
                    Add(NuevoRegistro)
                End While
                ' The result is the number of rows added; for example, 3 rows read gives 3. On an
                ' exception no value comes back, because the exception propagates.
                FillRecords = Count
            Catch MySqlExcepción As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(Lenguaje.CaptionAsString(Mensajes.Problemas))
                Throw MySqlExcepción
            Catch Excepción As Exception
                RaiseEvent EstatusChanged(Lenguaje.CaptionAsString(Mensajes.Problemas))
                Throw Excepción
            Finally
                ' Runs on success and on failure; Lector stays Nothing if ExecuteReader never
                ' returned, hence the check.
                If Lector IsNot Nothing Then Lector.Close()
                If Comando IsNot Nothing Then Comando.Dispose()
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Lenguaje.CaptionAsString(Mensajes.Listo))
        End Function
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(Lenguaje.CaptionAsString(Mensajes.Espere))
            ' A new table is created on every call, and this method leaves the list's own contents
            ' untouched.
            FillRecordsForFindRecord = New DataTable
            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Lenguaje.Spanish, Parámetros)
            Dim Conexión As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Dim Comando As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, Conexión)
            Dim Lector As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                Conexión.Open()
                Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Load reads the reader to the end and takes its columns from the result set, so
                ' the table's columns follow the find-record SELECT.
                FillRecordsForFindRecord.Load(Lector)
            Catch MySqlExcepción As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(Lenguaje.CaptionAsString(Mensajes.Problemas))
                Throw MySqlExcepción
            Catch Excepción As Exception
                RaiseEvent EstatusChanged(Lenguaje.CaptionAsString(Mensajes.Problemas))
                Throw Excepción
            Finally
                If Lector IsNot Nothing Then Lector.Close()
                If Comando IsNot Nothing Then Comando.Dispose()
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Lenguaje.CaptionAsString(Mensajes.Listo))
        End Function
    End Class
End Namespace
