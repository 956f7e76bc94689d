' Keeps a list of comcfgtip records and moves them to and from MySQL in bulk. FillRecords replaces
' the list with rows read from the table. UpdateRecords writes each member's pending edits, and
' DeleteRecords removes each member's row and then empties the list. FillRecordsForFindRecord
' returns a DataTable with display column names and leaves the list alone. SQL text and parameters
' come from Registro's shared builders, and each member's RegistroOriginal snapshot decides what
' an update writes and which row it targets. Each write call runs in a single transaction.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos.My.Resources
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Compras.Configuración.Tipos
Public Class Colección
    Inherits List(Of Registro)

#Region " Members. "
#End Region ' Members.

#Region " Constructores. "
#End Region ' Constructores.

#Region " Methods. "

    ''' <summary>
    ''' Raised with a phase message when a method starts, with ErrorAlConsultarBaseDeDatos on
    ''' failure and with ConstStrEmpty on success. The exception is rethrown before that last raise,
    ''' so after a failed call the error message is the final status.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Clear runs first, so the results replace the list instead of being appended to it. If
    ''' reading fails partway, the members added so far stay in the list. The return value is
    ''' Me.Count, the number of rows read.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
        Dim NúmeroRegistros As Integer = 0

        RaiseEvent EstatusChanged(Comunes.ConsultandoBaseDeDatos)

        Clear()

        Dim Sentencia As String = Registro.GetSentenciaSelect(Estructura.ListaCampos, Parámetros)

        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()
            ' With CloseConnection, closing the reader in Finally also closes the connection,
            ' which is then disposed as well.
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Do While DataReader.Read
                Dim Miembro As New Registro
                Miembro.FillRecordFromDataReader(DataReader)
                ' Taking the snapshot right after loading makes RegistroOriginal equal to the
                ' member's fields, so UpdateRecords writes nothing for this member until a
                ' property is changed.
                Miembro.InicializaRegistro()
                Me.Add(Miembro)
            Loop

            NúmeroRegistros = Me.Count

        Catch ex As MySqlException
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then DataReader.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(ConstStrEmpty)

        Return NúmeroRegistros
    End Function

    ''' <summary>
    ''' Loads the aliased columns (Código, Nombre) straight into a new DataTable. No Registro
    ''' objects are created and the list is not touched. On error the exception is rethrown and no
    ''' table is returned.
    ''' </summary>
    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable
        Dim Tabla As New DataTable

        RaiseEvent EstatusChanged(Comunes.ConsultandoBaseDeDatos)

        Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Estructura.ListaCamposForFindRecord, Parámetros)

        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            Tabla.Load(DataReader)
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then DataReader.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(ConstStrEmpty)

        Return Tabla
    End Function

    ''' <summary>
    ''' With an empty list no connection is opened and 0 is returned, though the status events still
    ''' fire. Members whose GetSentenciaUpdate returns ConstStrEmpty are skipped. The total is the
    ''' sum of the rows affected by each UPDATE.
    ''' </summary>
    Public Function UpdateRecords() As Integer
        Dim NúmeroRegistros As Integer = 0

        RaiseEvent EstatusChanged(GuardandoRegistros)

        Dim Sentencia As String = ""

        If Me.Count > 0 Then
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing

            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()
                ' One command is reused for every member, with its text replaced and its
                ' parameters cleared each time. This keeps one member's values from being bound to
                ' the next member's statement.
                MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                'Actualizamos las modificaciones.
                For Each Miembro As Registro In Me
                    Sentencia = Miembro.GetSentenciaUpdate
                    If Sentencia <> ConstStrEmpty Then
                        MySqlComando.Parameters.Clear()
                        ' The snapshot values, with SufijoSQLWHERE added to their parameter names,
                        ' bind the WHERE key, so a member whose code was edited is still found by
                        ' its old code. The current values bind the SET clause.
                        Registro.AddParámetros(MySqlComando, Miembro.RegistroOriginal, SufijoSQLWHERE)
                        Registro.AddParámetros(MySqlComando, Miembro)
                        MySqlComando.CommandText = Sentencia
                        NúmeroRegistros += MySqlComando.ExecuteNonQuery
                    End If
                Next

                MySqlTransacción.Commit()

                ' Snapshots are refreshed only after the commit. If any update fails, the whole
                ' transaction rolls back and every member keeps its pending edits and old key.
                For Each Miembro As Registro In Me
                    Miembro.InicializaRegistro()
                Next
            Catch ex As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
        End If

        RaiseEvent EstatusChanged(ConstStrEmpty)

        Return NúmeroRegistros
    End Function

    ''' <summary>
    ''' Each row is matched by the member's current Código, not by its RegistroOriginal. The list is
    ''' cleared only after the commit, so a failure rolls back every delete and leaves all members
    ''' in place. Returns the total number of rows deleted.
    ''' </summary>
    Public Function DeleteRecords() As Integer
        Dim NúmeroRegistros As Integer = 0

        RaiseEvent EstatusChanged(BorrandoRegistros)

        Dim Sentencia As String = ""

        If Me.Count > 0 Then
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = Nothing

            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()
                MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                'Borramos todos los miembros de la colección.
                For Each Miembro As Registro In Me
                    Sentencia = Registro.GetSentenciaDelete()
                    If Sentencia <> ConstStrEmpty Then
                        MySqlComando.Parameters.Clear()
                        Registro.AddParámetros(MySqlComando, Miembro)
                        MySqlComando.CommandText = Sentencia
                        NúmeroRegistros += MySqlComando.ExecuteNonQuery
                    End If
                Next

                MySqlTransacción.Commit()

                Me.Clear()
            Catch ex As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
        End If

        RaiseEvent EstatusChanged(ConstStrEmpty)

        Return NúmeroRegistros
    End Function

#End Region ' Methods.

End Class
End Namespace
