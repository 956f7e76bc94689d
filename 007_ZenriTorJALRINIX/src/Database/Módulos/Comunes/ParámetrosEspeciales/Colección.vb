' Holds a list of special-parameter records and moves them between memory and MySQL. FillRecords
' replaces the list's contents with one freshly loaded record per row, each with its snapshot
' reset. FillRecordsForFindRecord returns the raw result as a DataTable and leaves the list alone.
' DeleteRecords removes every listed record in one transaction and empties the list only after
' commit. Each call raises a start status, Error before rethrowing, and Listo only on success.
Namespace Database.Módulos.Comunes.ParámetrosEspeciales
Public Class Colección
    Inherits List(Of Registro)
    Public Event EstatusChanged(ByVal Estatus As String)

    Public Sub New()

    End Sub
    '**************************************************************************************************
    '*Descripción:Función que llena la colección con el resultado de la sentencia Select, dependiendo del filtro
    '**************************************************************************************************
    Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(Estatus.Conectando)

        Dim RecordsAffected As Integer = 0

        ' The list is cleared before connecting, so a failed load leaves it empty or partly filled
        ' rather than holding the previous results.
        Me.Clear()

        Dim Sentencia As String = Registro.GetSentenciaSelect(ZenriTor.Core.Database.Campos.ListaCampos, Parámetros)
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
        Dim MySqlLectorDatos As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()
            MySqlLectorDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Dim ObjetoTemporal As Registro
            While MySqlLectorDatos.Read
                ' A new instance per row keeps the elements independent. InicializaRegistro makes
                ' each snapshot equal the loaded values, so the element starts with no pending
                ' changes.
                ObjetoTemporal = New Registro
                ObjetoTemporal.FillRecordFromDataReader(MySqlLectorDatos)
                ObjetoTemporal.InicializaRegistro()
                Me.Add(ObjetoTemporal)
            End While

            ' Because the list was emptied first, its size here equals the number of rows read.
            RecordsAffected = Me.Count
        Catch ex As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged(Estatus.Error)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Estatus.Error)
            Throw ex
        Finally
            If (Not MySqlLectorDatos Is Nothing) Then MySqlLectorDatos.Close()
            If (Not MySqlComando Is Nothing) Then MySqlComando.Dispose()
            If (Not MySqlConexión Is Nothing) Then MySqlConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(Estatus.Listo)

        Return RecordsAffected
    End Function
    '**************************************************************************************************
    '*Descripción:Función que regresa una tabla con el resultado de la sentencia Select, dependiendo del filtro
    '**************************************************************************************************
    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As System.Data.DataTable
        RaiseEvent EstatusChanged(Estatus.Conectando)

        Dim FindRecordDataTable As New System.Data.DataTable
        Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(ZenriTor.Core.Database.Campos.ListaCamposForFindRecord, Parámetros)
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
        Dim MySqlLectorDatos As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()
            MySqlLectorDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            ' Load consumes the whole reader, and the table takes its column names from the
            ' aliased find-record list. No rows gives an empty table rather than Nothing.
            FindRecordDataTable.Load(MySqlLectorDatos)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged(Estatus.Error)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Estatus.Error)
            Throw ex
        Finally
            If (Not MySqlLectorDatos Is Nothing) Then MySqlLectorDatos.Close()
            If (Not MySqlComando Is Nothing) Then MySqlComando.Dispose()
            If (Not MySqlConexión Is Nothing) Then MySqlConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(Estatus.Listo)

        Return FindRecordDataTable
    End Function
    '**************************************************************************************************
    '*Descripción:Función que da de baja el objeto en la base de datos
    '**************************************************************************************************
    Public Function DeleteRecords() As Integer
        RaiseEvent EstatusChanged(Estatus.Borrando)

        Dim RecordsAffected As Integer = 0
        Dim Sentencia As String = ZenriTor.Core.Database.Constantes.SinTextoCadenaVacía

        ' With an empty list no connection is opened, yet Borrando and Listo are still raised and
        ' 0 is returned.
        If Me.Count > 0 Then
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransición As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing

            Try
                MySqlConexión.Open()
                MySqlTransición = MySqlConexión.BeginTransaction
                ' The command is created after BeginTransaction so it runs inside it, and all
                ' deletes commit or roll back together.
                MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransición)

                For Each OElemento As Registro In Me
                    ' The statement is rebuilt for each element, and an element whose statement
                    ' comes back empty is skipped without being counted.
                    Sentencia = Registro.GetSentenciaDelete()

                    If Sentencia <> ZenriTor.Core.Database.Constantes.SinTextoCadenaVacía Then
                        MySqlComando.Parameters.Clear()
                        ' Parameters are cleared and rebound per element so each delete runs with
                        ' that element's own values. The empty suffix gives the plain parameter
                        ' names.
                        Registro.AddParámetros(MySqlComando, OElemento, "")
                        MySqlComando.CommandText = Sentencia

                        ' Affected rows are summed, so the result can be lower than the list count
                        ' if some rows no longer exist.
                        RecordsAffected += MySqlComando.ExecuteNonQuery()
                    End If
                Next

                MySqlTransición.Commit()

                ' The list is cleared only after commit, so a failed delete rolls back and leaves
                ' the list intact for another attempt.
                Me.Clear()
            Catch ex As MySql.Data.MySqlClient.MySqlException
                If Not MySqlTransición Is Nothing Then MySqlTransición.Rollback()

                RaiseEvent EstatusChanged(Estatus.Error)

                Throw ex
            Catch ex As Exception
                If Not MySqlTransición Is Nothing Then MySqlTransición.Rollback()

                RaiseEvent EstatusChanged(Estatus.Error)

                Throw ex
            Finally
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try
        End If

        RaiseEvent EstatusChanged(Estatus.Listo)

        Return RecordsAffected
    End Function
End Class
End Namespace
