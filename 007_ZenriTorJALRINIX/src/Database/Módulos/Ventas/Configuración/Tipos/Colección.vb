' Loads records into this list and saves them back as a batch. FillRecords empties the list, reads
' every row selected by Registro.GetSentenciaSelect, and adds one Registro per row with its
' snapshot already taken. That snapshot is what later lets each item report only its own changes.
' FillRecordsForFindRecord builds no objects and returns a DataTable from
' Registro.GetSentenciaSelectForFindRecord. UpdateRecords sends each item's change-only UPDATE
' inside one transaction and refreshes every snapshot only after the commit.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database

Namespace Database.Módulos.Ventas.Configuración.Tipos

    ''' <summary>
    ''' Clase que maneja una colección de instancias de la clase Registro.
    ''' </summary>
    Public Class Colección

        Inherits List(Of Registro)

        ''' <summary>
        ''' Raised with a load or update status at the start, the error status before an exception
        ''' is rethrown, and an empty string on normal completion.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Llena los registros.
        ''' </summary>
        ''' <param name="Parámetros"></param>
        ''' <returns></returns>
        Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(EstatusOperaciones.CargarRegistros)
            Dim ContadorRegistros As Integer = 0
            ' The list is cleared before the query runs, so a failure leaves it either empty or
            ' holding only the rows read before the error.
            Clear()
            Dim Sentencia As String = Registro.GetSentenciaSelect(, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                While DataReader.Read()
                    ' A fresh instance per row keeps the constructor defaults for NULL columns.
                    ' InicializaRegistro must follow the fill so the snapshot matches the loaded
                    ' values.
                    Dim Registro As New Registro
                    Registro.FillRecordFromDataReader(DataReader)
                    Registro.InicializaRegistro()
                    Add(Registro)
                End While
                ' Count equals the number of rows read, because the list was cleared before the
                ' loop.
                ContadorRegistros = Count
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged("")
            Return ContadorRegistros
        End Function

        ''' <summary>
        ''' Llena los registros de la forma de selección.
        ''' </summary>
        ''' <param name="Parámetros"></param>
        ''' <returns></returns>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(EstatusOperaciones.CargarRegistros)
            Dim Tabla As DataTable = New DataTable
            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' DataTable.Load consumes the whole reader. Its columns come from the find-record
                ' statement, not from Registro objects.
                Tabla.Load(DataReader)
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged("")
            Return Tabla
        End Function

        ''' <summary>
        ''' Actualiza los registros.
        ''' </summary>
        ''' <returns></returns>
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(EstatusOperaciones.ActualizarRegistros)
            Dim ContadorRegistros As Integer = 0
            Dim Sentencia As String = ""
            ' An empty list skips the database entirely and returns 0.
            If Count > 0 Then
                Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    ' One command and one transaction are reused for every item, so all the
                    ' updates commit or roll back together.
                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                    For Each Registro As Registro In Me
                        'Actualizar el registro en la tabla.
                        Sentencia = Registro.GetSentenciaUpdate()
                        ' Items with no changes produce an empty statement and are skipped.
                        ' ContadorRegistros adds up the affected rows; for example, two changed
                        ' items that each update one row give 2.
                        If Sentencia <> "" Then
                            'Limpiar los parámetros del comando MySql.
                            MySqlComando.Parameters.Clear()
                            'Asignar los parámetros originales al comando MySql.
                            Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, Database.SufijoOriginal)
                            'Asignar los parámetros actuales al comando MySql.
                            Registro.AddParámetros(MySqlComando, Registro, "")
                            'Asignar la sentencia al comando MySql.
                            MySqlComando.CommandText = Sentencia
                            'Ejecutar la sentencia del comando MySql.
                            ContadorRegistros += MySqlComando.ExecuteNonQuery
                        End If
                    Next
                    'Aprobar la transacción.
                    MySqlTransacción.Commit()
                    'Inicializar el registro original de todos los registros.
                    For Each Registro As Registro In Me
                        ' Snapshots are refreshed only after Commit. If any statement fails, the
                        ' whole batch rolls back and no snapshot moves, so the items still report
                        ' their changes and a retry rebuilds the same statements.
                        Registro.InicializaRegistro()
                    Next
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then
                        MySqlTransacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then
                        MySqlComando.Dispose()
                    End If
                    If MySqlConexión IsNot Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If
            RaiseEvent EstatusChanged("")
            Return ContadorRegistros
        End Function

    End Class

End Namespace
