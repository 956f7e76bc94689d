' Loads user-group rows from MySQL in two shapes. FillRecords fills this list with Registro
' objects, each loaded from one reader row and snapshotted for later change tracking, while
' FillRecordsForFindRecord returns the raw rows in a DataTable for a search view. Both close the
' reader in Finally and raise EstatusChanged at the start, on error before rethrowing, and on
' successful completion.
Imports MySql.Data

Namespace Database.Módulos.Generales.GruposUsuarios

    Public Class Colección : Inherits List(Of Registro)

        Public Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' The list is cleared before querying, so the result replaces earlier contents; if reading
        ''' fails midway, the list keeps the rows added so far and the exception propagates. The
        ''' return value is the final Count, 0 when no rows match.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.BuscandoRegistros)

            Dim RegistrosLeídos As Integer = 0

            Me.Clear()

            Dim Sentencia As String = Registro.GetSentenciaSelect(Constantes.GruposUsuarios.SelectOrderBy, Parámetros)

            Dim MySqlConexión As New MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySqlClient.MySqlDataReader = Nothing
            Try

                MySqlConexión.Open()

                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While DataReader.Read

                    ' A new Registro per row keeps each list entry independent; reusing one object
                    ' would make every entry the same reference holding the last row.
                    Dim Registro As New Registro

                    Registro.FillRecordFromDataReader(DataReader)

                    'Inicializa el comparador
                    Registro.InicializaRegistro()

                    Me.Add(Registro)

                End While

                RegistrosLeídos = Me.Count

            Catch ex As MySqlClient.MySqlException

                RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Error)

                Throw ex

            Catch ex As Exception

                RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Error)

                Throw ex

            Finally

                If Not DataReader Is Nothing Then DataReader.Close()

                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()

                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Vacío)

            Return RegistrosLeídos

        End Function

        ''' <summary>
        ''' DataTable.Load consumes the whole reader, so the table's columns and their names are
        ''' whatever the find-record statement selects; no Registro objects are created.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable

            RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.BuscandoRegistros)

            Dim DataTable As New DataTable

            Dim Sentencia As String = Registro.GetSentenciaSelectForFindRecord(Constantes.GruposUsuarios.SelectOrderByForFindRecord, Parámetros)

            Dim MySqlConexión As New MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySqlClient.MySqlDataReader = Nothing
            Try

                MySqlConexión.Open()

                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                DataTable.Load(DataReader)

            Catch ex As MySqlClient.MySqlException

                RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Error)

                Throw ex

            Catch ex As Exception

                RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Error)

                Throw ex

            Finally

                If Not DataReader Is Nothing Then DataReader.Close()

                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()

                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Vacío)

            Return DataTable

        End Function

    End Class

End Namespace
