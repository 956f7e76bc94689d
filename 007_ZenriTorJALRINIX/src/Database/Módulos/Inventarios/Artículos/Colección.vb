' Holds a list of inventory article records and moves them to and from MySQL as a batch.
' FillRecords reads rows into snapshotted Registro objects, and FillRecordsForFindRecord reads
' into a DataTable for searches. Both open their own connection and use a select built by Registro
' for the given price list. UpdateRecords writes every changed item in one transaction and
' refreshes the snapshots only after the commit. Each operation raises EstatusChanged with
' progress, an error before rethrowing, or an empty string on success.
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Módulos


Namespace Database.Módulos.Inventarios.Artículos

Public Class Colección
Inherits List(Of Registro)

    Public Event EstatusChanged(Estatus As String)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Clears the list first, so after a failed read it holds only what was loaded before the
    ''' failure. Returns the number of items loaded.
    ''' </summary>
    Public Function FillRecords(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing, Optional ListaDePrecios As Short = 1, Optional FillEspeciales As Boolean = False) As Integer
        RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.LeyendoRegistros)
        Dim NoRegistros As Integer = 0

        Clear()

        Dim Sentencia As String = Registro.GetSentenciaSelect(Registro.ListaCamposGetArtículo, Parámetros, ListaDePrecios)

        Dim Conexión = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySqlCommand(Sentencia, Conexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            Conexión.Open()
            DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)

            While DataReader.Read
                Dim Registro As New Registro
                Registro.FillRecordFromDataReader(DataReader)
                ' Each item gets its own snapshot, so UpdateRecords can later write only its
                ' changed columns.
                Registro.InicializaRegistro()
                Me.Add(Registro)
            End While

            ' Runs one extra query per item to load its special parameters, filtered by the INVART
            ' application name and the item's code. The code is escaped because it is inserted
            ' into the filter text.
            If FillEspeciales Then
                For Each Registro In Me
                    With Registro.ParámetrosEspeciales
                        .FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "gaps_apl='" & Aplicaciones.AplicacionesEnum.INVART.ToString & "' AND gaps_emp='" & MySqlHelper.EscapeString(Registro.Código) & "' "})
                    End With
                Next
            End If

            NoRegistros = Me.Count()
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.ErrorLeyendoRegistros)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.ErrorLeyendoRegistros)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then DataReader.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If Conexión IsNot Nothing Then Conexión.Dispose()
        End Try
        RaiseEvent EstatusChanged("")

        Return NoRegistros
    End Function

    ''' <summary>
    ''' The table's columns come from the search select, and when nothing matches it has those
    ''' columns and no rows.
    ''' </summary>
    Public Function FillRecordsForFindRecord(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing, Optional ListaDePrecios As Short = 1) As DataTable
        RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.LeyendoRegistros)
        Dim Tabla As New DataTable

        Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(, Parámetros, ListaDePrecios)

        Dim Conexión = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySqlCommand(Sentencia, Conexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            Conexión.Open()
            DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)
            Tabla.Load(DataReader)
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.ErrorLeyendoRegistros)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.ErrorLeyendoRegistros)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then DataReader.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If Conexión IsNot Nothing Then Conexión.Dispose()
        End Try
        RaiseEvent EstatusChanged("")

        Return Tabla
    End Function

    ''' <summary>
    ''' Returns the total number of affected rows, or 0 without opening a connection when the list
    ''' is empty. One command is reused for every item, and its parameters are cleared each time
    ''' because every item binds the same names.
    ''' </summary>
    Public Function UpdateRecords() As Integer
        RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.AlmacenandoRegistros)
        Dim NoRegistros As Integer = 0

        Dim Sentencia As String = ""

        If Me.Count > 0 Then

            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                ' Items whose values match their snapshot produce an empty statement and are
                ' skipped.
                For Each Registro In Me
                    Sentencia = Registro.GetSentenciaUpdate()
                    If Sentencia <> "" Then
                        MySqlComando.Parameters.Clear()
                        ' The originals with the WHERE suffix find the row even if its key was
                        ' edited, and the current values fill the SET list.
                        Registro.AddParámetros(MySqlComando, Registro.RegistroOriginal, Core.Database.Constantes.SufijoParámetrosWhere)
                        Registro.AddParámetros(MySqlComando, Registro)
                        MySqlComando.CommandText = Sentencia
                        NoRegistros += MySqlComando.ExecuteNonQuery()
                    End If
                Next

                ' A single commit covers all items, so a failure on any item also rolls back the
                ' earlier ones.
                MySqlTransacción.Commit()

                ' Snapshots are refreshed only after the commit, so if the batch fails each item
                ' keeps its old baseline and a retry rebuilds the same statements.
                For Each Registro In Me
                    Registro.InicializaRegistro()
                Next
            Catch ex As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.ErrorAlmacenandoRegistros)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Core.Database.Constantes.Mensajes.ErrorAlmacenandoRegistros)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
        End If

        RaiseEvent EstatusChanged("")

        Return NoRegistros
    End Function

End Class
End Namespace
