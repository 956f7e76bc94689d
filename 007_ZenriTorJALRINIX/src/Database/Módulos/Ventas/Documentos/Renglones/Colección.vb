' Loads, updates and deletes the line rows of sales documents kept in MySQL, holding them as a
' list of Registro objects. FillRecords fills the list itself from a SELECT that Registro builds
' over Estructura.ListaCampos, while FillRecordsForFindRecord returns rows as a DataTable named by
' Estructura.ListaCamposForFindRecord and leaves the list untouched. UpdateRecords and
' DeleteRecords walk whatever the list currently holds, each inside one transaction, so the list
' is normally loaded first. Every public method opens its own connection from the global
' connection string and reports through EstatusChanged: a starting message, an error message
' before rethrowing, and the Ready text on success.
Imports System.Collections.Generic
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Ventas.Documentos.Renglones

''' <summary>
''' Clase que hereda de una lista de tablas
''' y maneja las operaciones básicas CRUD
''' </summary>
Public Class Colección
    Inherits List(Of Registro)

    ''' <summary>
    ''' Raised with translated status text; on failure the Error text is raised and the closing
    ''' Ready text is not, because the exception leaves the method first.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

    ''' <summary>
    ''' Función que devuelve todos los registros de la variable Parámetros
    ''' </summary>
    ''' <param name="Parámetros"></param>
    ''' <returns>Número de registros obtenidos</returns>
    Public Function FillRecords(Optional Parámetros As Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Cargando_Registros())
        FillRecords = 0
        ' Clearing first makes a reload replace the list; if reading fails midway, the list keeps
        ' only the rows added before the error.
        Clear()
        ' Parámetros may be Nothing; it is passed unchanged to Registro.GetSentenciaSelect, which
        ' decides the filter.
        Dim SQL = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)
        Dim Conexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySqlCommand(SQL, Conexión)
        Dim DataReader As MySqlDataReader = Nothing
        Try
            Conexión.Open()
            'The CommandBehavior.CloseConnection value is used to ensure that when the DataReader is closed,
            'the connection is closed as well.
            DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)
            Dim Registro As Registro
            While DataReader.Read
                Registro = New Registro
                Registro.FillRecordFromDataReader(DataReader)
                ' Each row is initialised right after it is filled, the same call UpdateRecords
                ' repeats once its changes are committed.
                Registro.InicializaRegistro()
                Add(Registro)
            End While
            ' The result is the list size after the loop, e.g. three rows read gives 3; no rows
            ' gives 0 and an empty list.
            FillRecords = Count
        Catch MySqlException As MySqlException
            RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Error())
            Throw MySqlException
        Catch Exception As Exception
            RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Error())
            Throw Exception
        Finally
            ' Because of CloseConnection, closing the reader also closes the connection; the
            ' connection is disposed as well, for when no reader was created.
            If DataReader IsNot Nothing Then
                DataReader.Close()
            End If
            If Comando IsNot Nothing Then
                Comando.Dispose()
            End If
            If Conexión IsNot Nothing Then Conexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Ready())
    End Function

    ''' <summary>
    ''' Función que devuelve todos los registros de la variable Parámetros
    ''' </summary>
    ''' <param name="Parámetros"></param>
    ''' <returns>Tabla con los registros obtenidos</returns>
    Public Function FillRecordsForFindRecord(Optional Parámetros As Parámetros = Nothing) As DataTable
        RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Cargando_Registros())
        ' A new table is returned even when the query yields no rows, and the collection itself is
        ' never touched.
        FillRecordsForFindRecord = New DataTable
        Dim SQL = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForFindRecord, Parámetros)
        Dim Conexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySqlCommand(SQL, Conexión)
        Dim DataReader As MySqlDataReader = Nothing
        Try
            Conexión.Open()
            'The CommandBehavior.CloseConnection value is used to ensure that when the DataReader is closed,
            'the connection is closed as well.
            DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)
            ' Load consumes the whole reader, and the columns take the AS names from the field
            ' list, e.g. Sucursal, Folio, Total.
            FillRecordsForFindRecord.Load(DataReader)
        Catch MySqlException As MySqlException
            RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Error())
            Throw MySqlException
        Catch Exception As Exception
            RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Error())
            Throw Exception
        Finally
            If DataReader IsNot Nothing Then
                DataReader.Close()
            End If
            If Comando IsNot Nothing Then
                Comando.Dispose()
            End If
            If Conexión IsNot Nothing Then Conexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Ready())
    End Function

    ''' <summary>
    ''' Función que actualiza todos los registros
    ''' de la colección
    ''' </summary>
    ''' <returns>Número de tablas actualizados</returns>
    Public Function UpdateRecords() As Integer
        RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Actualizando_Registros())
        UpdateRecords = 0

        ' The Ready text serves both as the command's initial text and as the marker compared
        ' against below.
        Dim SQL = ZenriTor.Core.MIVOTRACore.Globalization.Translations.Ready()
        ' With an empty list no connection is opened; the method returns 0 and still raises Ready.
        If Count > 0 Then
            Dim Conexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim Transacción As MySqlTransaction = Nothing
            Dim Comando As MySqlCommand = Nothing
            Try
                Conexión.Open()
                Transacción = Conexión.BeginTransaction
                ' One command bound to the transaction is reused for every record, with its text
                ' and parameters swapped per record.
                Comando = New MySqlCommand(SQL, Conexión, Transacción)

                For Each Registro As Registro In Me
                    'Actualizamos
                    SQL = Registro.GetSentenciaUpdate()
                    ' A record whose GetSentenciaUpdate returns the Ready text is skipped and adds
                    ' nothing to the count.
                    If SQL <> Core.MIVOTRACore.Globalization.Translations.Ready() Then
                        ' Clearing is required because the command is reused; stale parameters
                        ' from the previous record would otherwise remain.
                        Comando.Parameters.Clear()
                        ' Parameters are bound twice, first from RegistroOriginal tagged with the
                        ' Cargando_Registros text, then from the current record tagged with the
                        ' Ready text.
                        Registro.AddParámetros(Comando, Registro.RegistroOriginal, Core.MIVOTRACore.Globalization.Translations.Cargando_Registros())
                        Registro.AddParámetros(Comando, Registro, Core.MIVOTRACore.Globalization.Translations.Ready())
                        Comando.CommandText = SQL
                        ' Affected-row counts add up, e.g. three records where one is skipped and
                        ' two each change one row returns 2.
                        UpdateRecords += Comando.ExecuteNonQuery
                    End If
                Next
                Transacción.Commit()

                ' Re-initialising only after Commit means a rolled-back batch leaves every record
                ' as it was, ready to retry.
                For Each Registro As Registro In Me
                    Registro.InicializaRegistro()
                Next
            Catch MySqlException As MySqlException
                ' Transacción is still Nothing when Open or BeginTransaction threw, so there is
                ' nothing to roll back.
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Error())
                Throw MySqlException
            Catch Exception As Exception
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Error())
                Throw Exception
            Finally
                If Comando IsNot Nothing Then
                    Comando.Dispose()
                End If
                If Conexión IsNot Nothing Then
                    Conexión.Dispose()
                End If
            End Try
        End If
        RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Ready())
    End Function

    ''' <summary>
    ''' Función que borra todos los registros
    ''' de la colección
    ''' </summary>
    ''' <returns>Número de tablas borrados</returns>
    Public Function DeleteRecords() As Integer
        RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Eliminando_Registros())
        DeleteRecords = 0
        Dim SQL = ZenriTor.Core.MIVOTRACore.Globalization.Translations.Ready()
        If Count > 0 Then
            Dim Conexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim Transacción As MySqlTransaction = Nothing
            Dim Comando As MySqlCommand = Nothing

            Try
                Conexión.Open()
                Transacción = Conexión.BeginTransaction
                Comando = New MySqlCommand(SQL, Conexión, Transacción)
                For Each Registro As Registro In Me
                    SQL = Registro.GetSentenciaDelete()
                    If SQL <> Core.MIVOTRACore.Globalization.Translations.Ready() Then
                        Comando.Parameters.Clear()
                        ' Only the current record's values are bound here, unlike the update path,
                        ' which also binds the original values.
                        Registro.AddParámetros(Comando, Registro, Core.MIVOTRACore.Globalization.Translations.Ready())
                        Comando.CommandText = SQL
                        DeleteRecords += Comando.ExecuteNonQuery
                    End If
                Next
                Transacción.Commit()
                ' The list is emptied only after Commit; if any delete fails, the rollback undoes
                ' them all and the list stays intact.
                Clear()
            Catch MySqlException As MySqlException
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Error())
                Throw MySqlException
            Catch Exception As Exception
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Error())
                Throw Exception
            Finally
                If Comando IsNot Nothing Then
                    Comando.Dispose()
                End If
                If Conexión IsNot Nothing Then
                    Conexión.Dispose()
                End If
            End Try
        End If
        RaiseEvent EstatusChanged(ZenriTor.Core.MIVOTRACore.Globalization.Translations.Ready())
    End Function

End Class
End Namespace
