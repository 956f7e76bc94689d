' Fills this list with row objects from one SELECT, or loads a lookup query straight into a
' DataTable, reporting progress through EstatusChanged. FillRecords clears the list, builds each
' row from the reader, calls its InicializaRegistro and appends it. FillRecordsForFindRecord hands
' the whole reader to DataTable.Load. Both open a connection of their own on each call, and it
' closes when the reader closes in Finally.
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Generales.Sucursales
Public Class Colección : Inherits List(Of Registro)

    'Eventos
    Public Event EstatusChanged(ByVal Estatus As String)

    Public Function FillRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        Dim Recuperados As Integer = 0
        RaiseEvent EstatusChanged("Recuperando información ...")
        ' Clearing happens before the query, so a failed read leaves the list empty or holding
        ' only the rows read before the error.
        Me.Clear()
        Dim Sentencia As String = Registro.GetSentenciaSelect(ZenriTor.JALRINIX.Database.Generador.Registros.Sentencias.Select, Parámetros)
        Dim CnxJALRINIX As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim CmdJALRINIX As New MySqlCommand(Sentencia, CnxJALRINIX)
        Dim DrJALRINIX As MySqlDataReader = Nothing
        Try
            CnxJALRINIX.Open()
            DrJALRINIX = CmdJALRINIX.ExecuteReader(CommandBehavior.CloseConnection)
            Dim RegistroTMP As Registro
            While DrJALRINIX.Read
                RegistroTMP = New Registro
                RegistroTMP.FillRecordFromDataReader(DrJALRINIX)
                RegistroTMP.InicializaRegistro()
                Me.Add(RegistroTMP)
            End While
            ' The result is the list size, so it is zero when the query matches nothing.
            Recuperados = Me.Count
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(Generador.Errores.Text)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Generador.Errores.Text)
            Throw ex
        Finally
            If Not DrJALRINIX Is Nothing Then
                DrJALRINIX.Close()
            End If
            If Not CmdJALRINIX Is Nothing Then
                CmdJALRINIX.Dispose()
            End If
            CnxJALRINIX.Dispose()
        End Try
        ' The completion text is raised only when no exception escaped; after a failure the error
        ' text is the last status sent.
        RaiseEvent EstatusChanged(Generador.Registros.Text)
        Return Recuperados
    End Function

    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As DataTable
        RaiseEvent EstatusChanged("Recuperando información ...")
        Dim Información As New DataTable
        Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Generador.Registros.Sentencias.SelectForFindRecord, Parámetros)
        Dim CnxJALRINIX As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim CmdJALRINIX As New MySqlCommand(Sentencia, CnxJALRINIX)
        Dim DrJALRINIX As MySqlDataReader = Nothing
        Try
            CnxJALRINIX.Open()
            DrJALRINIX = CmdJALRINIX.ExecuteReader(CommandBehavior.CloseConnection)
            ' Load consumes the reader to its end, and the table's columns take the names given in
            ' the selected list.
            Información.Load(DrJALRINIX)
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(Generador.Errores.Text)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Generador.Errores.Text)
            Throw ex
        Finally
            If Not DrJALRINIX Is Nothing Then
                DrJALRINIX.Close()
            End If
            If Not CmdJALRINIX Is Nothing Then
                CmdJALRINIX.Dispose()
            End If
            CnxJALRINIX.Dispose()
        End Try
        RaiseEvent EstatusChanged(Generador.Registros.Text)
        Return Información
    End Function

End Class
End Namespace
