' Holds a list of Registro rows, loading them all in FillRecords and writing them back in
' UpdateRecords. Each loaded Registro gets its snapshot from InicializaRegistro. Its
' GetSentenciaUpdate later decides whether that record produces a statement and what the statement
' contains. Progress and errors are reported through EstatusChanged, ending with an empty status
' on success.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones

Imports MySql.Data.MySqlClient

Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Generales.Impuestos

    Public Class Colección
        Inherits List(Of Registro)

#Region "Delegados"

        Public Delegate Sub EstatusChangedEventHandler(ByVal Estatus As String)

#End Region

#Region "Eventos"

        Public Event EstatusChanged As EstatusChangedEventHandler

#End Region

#Region "Constructores"

        Public Sub New()

        End Sub

#End Region

#Region "Funciones"

        ''' <summary>
        ''' Replaces the list contents with the rows selected by Parámetros and returns their count.
        ''' The list is cleared even if the query fails afterwards.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(VerificandoExiste)

            Dim NúmeroRegistros As Integer = 0

            Clear()

            Dim Sentencia As String

            Sentencia = Registro.GetSentenciaSelect(ListaCampos:=Estructura.ListaCampos, Parámetros:=Parámetros)


            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)

            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()

                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlDataReader.Read()

                    ' A new Registro is created for each row, so list items never share state, and
                    ' its snapshot is taken right after loading.
                    Dim MiRegistro As Registro = New Registro

                    MiRegistro.FillRecordFromDataReader(MySqlDataReader)

                    MiRegistro.InicializaRegistro()

                    Add(MiRegistro)

                End While

                NúmeroRegistros = Me.Count

            Catch ex1 As MySqlException

                RaiseEvent EstatusChanged(ErrorAlBuscarRegistro)

                Throw ex1

            Catch ex2 As Exception

                RaiseEvent EstatusChanged(ErrorAlBuscarRegistro)

                Throw ex2

            Finally

                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()

                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(NPConstantes.Cadenas.Vacía)

            Return NúmeroRegistros

        End Function

        ''' <summary>
        ''' Runs every record's update in one transaction, so either all changes are committed or,
        ''' on any failure, none are. An empty list opens no connection and returns 0.
        ''' </summary>
        Public Function UpdateRecords() As Integer

            RaiseEvent EstatusChanged(ActualizandoTodosLosRegistros)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = NPConstantes.Cadenas.Vacía

            If Me.Count > 0 Then

                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = Nothing

                Try

                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction()

                    MySqlComando = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                    For Each MiRegistro As Registro In Me

                        Sentencia = MiRegistro.GetSentenciaUpdate()

                        If Sentencia <> NPConstantes.Cadenas.Vacía Then

                            ' The command is reused across records, so the previous record's
                            ' parameters are cleared before binding this record's original values
                            ' (with the suffix) and its current values.
                            MySqlComando.Parameters.Clear()

                            Registro.AddParámetros(MySqlComando, MiRegistro.RegistroOriginal, Sufijo:=NPConstantes.Cadenas.SufijoParaParámetroValorOriginal)

                            Registro.AddParámetros(MySqlComando, MiRegistro)

                            MySqlComando.CommandText = Sentencia

                            ' Sums the rows affected across records; for example, three records
                            ' that each update one row give 3.
                            NúmeroRegistros += MySqlComando.ExecuteNonQuery

                        End If

                    Next

                    MySqlTransacción.Commit()

                    ' Snapshots are reset only after the commit. After a failed batch, each record
                    ' therefore still differs from its snapshot, and the same updates are rebuilt
                    ' on retry.
                    For Each MiRegistro As Registro In Me

                        MiRegistro.InicializaRegistro()

                    Next

                Catch ex1 As MySqlException

                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                    RaiseEvent EstatusChanged(ErrorAlActualizarRegistro)

                    Throw ex1

                Catch ex2 As Exception

                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                    RaiseEvent EstatusChanged(ErrorAlActualizarRegistro)

                    Throw ex2

                Finally

                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

                End Try

            End If

            RaiseEvent EstatusChanged(NPConstantes.Cadenas.Vacía)

            Return NúmeroRegistros

        End Function

#End Region

    End Class

End Namespace
