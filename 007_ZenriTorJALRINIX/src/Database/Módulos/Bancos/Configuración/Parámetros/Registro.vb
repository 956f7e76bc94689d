' Loads and saves the bank module settings, a record with a single ValidarSaldo field. FillRecord
' reads it through GetSentenciaSelect and FillRecordFromDataReader, then InicializaRegistro
' snapshots it into RegistroOriginal. UpdateRecord later asks GetSentenciaUpdate for a statement
' covering only the changed field. It runs that statement inside a transaction and takes a new
' snapshot after commit. EstatusChanged reports the start, an error or the end of each database
' call.
Namespace Database.Módulos.Bancos.Configuración.Parámetros
    Public Class Registro : Inherits Estructura

        Public Event EstatusChanged(Estatus As String)

        Public Property RegistroOriginal As Registro

#Region "Descipciones para usar con los controles genericos para editar."
        ''' <summary>
        ''' Describes the one column shown by the generic lookup controls: ValidarSaldo, left
        ''' aligned with text format.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)

            GetColumnasForFindRecord = New List(Of ZenriTor.Core.Database.Bases.Columna) From {
                New ZenriTor.Core.Database.Bases.Columna With {.Texto = ValidarSaldoCaption, .Campo = ColValidarSaldo, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Formatos.Texto}
            }
        End Function
#End Region

        ''' <summary>
        ''' Avisar is the value that remains when no row is read or the column is DBNull.
        ''' </summary>
        Public Sub New()
            '..Campos de datos para este registro..
            Me.ValidarSaldo = Enumeraciones.TipoValidaciónEnum.Avisar

        End Sub

        ''' <summary>
        ''' Builds a fresh object for Destino holding the same ValidarSaldo. InicializaRegistro
        ''' relies on the ByRef write-back to store it in RegistroOriginal.
        ''' </summary>
        Public Shadows Sub Clonar(ByRef Destino As Registro)
            '..Clonar la información del registro original al registro destino
            Destino = New Registro()

            With Destino
                .ValidarSaldo = Me.ValidarSaldo
            End With
        End Sub

        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Binds ValidarSaldo under its column name plus Sufijo, which lets UpdateRecord add an
        ''' original-valued and a current-valued parameter to one command.
        ''' </summary>
        Public Shared Sub AddParámetros(MySqlComando As MySql.Data.MySqlClient.MySqlCommand, Objeto As Registro, Optional Sufijo As String = Constantes.VACIO)
            ' Añadir los parámetros para la sentencia
            With Objeto

                MySqlComando.Parameters.AddWithValue(Parámetros.ColValidarSaldo & Sufijo, .ValidarSaldo)
            End With
        End Sub

        ''' <summary>
        ''' The WHERE uses the alias's ColActivo column alone as the condition, and the core helper
        ''' then merges in Parámetros.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = Estructura.ListaCampos,
                                                  Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

            '..Construir la sentencia SELECT, omitiendo los registro 'ELIMINADOS'.
            Return Core.Database.Funciones.GetSentenciaSelect(
                Constantes.Select & ListaCampos & Constantes.From &
                TableName & " " & Constantes.TableAlias & Constantes.Where & Constantes.TableAlias & "." & ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Parámetros.ColActivo,
                Parámetros, Core.Database.Enumeraciones.ServidoresEnum.Ninguno, True
            )
        End Function

        ''' <summary>
        ''' Returns an empty string when ValidarSaldo equals the snapshot; otherwise it returns an
        ''' UPDATE that sets only that column. The statement carries no WHERE clause, so it applies
        ''' to every row of the table. RegistroOriginal must be set first.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim Sentencia As String = Constantes.VACIO

            '..Verificar si ha habido cambios en las propiedades de este objeto.
            '..Generamos el Comando, agregando las propiedades que se han modificado..
            Dim HuboCambios = (Me.ValidarSaldo <> Me.RegistroOriginal.ValidarSaldo)

            If HuboCambios = True Then

                Sentencia = "UPDATE " & Parámetros.TableName & " SET "

                If Me.ValidarSaldo <> Me.RegistroOriginal.ValidarSaldo Then
                    Sentencia &= Parámetros.ColValidarSaldo & "=" & Constantes.ColParámetro & Parámetros.ColValidarSaldo & Constantes.Coma
                End If

                '..No olvidar eliminar la ultima coma
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)

                Sentencia = Sentencia

            End If

            Return Sentencia
        End Function

        ''' <summary>
        ''' Returns the number of rows read. Only the ValidarSaldo column is requested, and each row
        ''' overwrites this object and retakes the snapshot, so the last row wins.
        ''' </summary>
        Public Function FillRecord(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(Constantes.MsgLeyendoDatosDeTablas)

            FillRecord = 0

            Dim SentenciaSQL As String = Registro.GetSentenciaSelect(ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Parámetros.ColValidarSaldo, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, MySqlConexión)

            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()

                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlDataReader.Read()
                    '..Llena la información del objeto 'Registro' con los datos del registro leido..
                    FillRecordFromDataReader(MySqlDataReader)

                    '..Inicializar el objeto registro..
                    InicializaRegistro()

                    FillRecord += 1

                End While

            Catch ErrorSQL As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                Throw ErrorSQL
            Catch Excepcion As Exception
                RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                Throw Excepcion
            Finally
                If Not MySqlDataReader Is Nothing Then MySqlDataReader.Close()
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(Constantes.MsgFinalizaSinError)
        End Function

        ''' <summary>
        ''' A DBNull value leaves the current setting untouched.
        ''' </summary>
        Public Sub FillRecordFromDataReader(DataReader As MySql.Data.MySqlClient.MySqlDataReader)

            With Me
                If Not IsDBNull(DataReader(Parámetros.ColValidarSaldo)) Then .ValidarSaldo = DataReader(Parámetros.ColValidarSaldo)
            End With

        End Sub

        ''' <summary>
        ''' Returns the rows affected, or 0 when GetSentenciaUpdate found no change; in that case
        ''' the transaction is rolled back and the snapshot is kept. After a successful commit the
        ''' snapshot is retaken, so a second call with no edits writes nothing.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            'Regresar la cantidad de registros actualizados
            RaiseEvent EstatusChanged(Constantes.MsgActualizandoTablas)

            UpdateRecord = 0

            Dim SentenciaSQL As String = Constantes.VACIO
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)

            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction

                SentenciaSQL = GetSentenciaUpdate()

                If SentenciaSQL <> Constantes.VACIO Then

                    MySqlComando.CommandText = SentenciaSQL
                    MySqlComando.Parameters.Clear()
                    Registro.AddParámetros(MySqlComando, Me.RegistroOriginal, Constantes.ValorOriginal)
                    Registro.AddParámetros(MySqlComando, Me)

                    UpdateRecord = MySqlComando.ExecuteNonQuery()

                    ' The snapshot is refreshed only after commit, so after an error the pending
                    ' change stays visible for a retry.
                    MySqlTransacción.Commit()

                    '..Inicializando el objeto registro
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If

            Catch ErrorSQL As MySql.Data.MySqlClient.MySqlException
                ' The rollback runs only if BeginTransaction was reached; a failed Open leaves the
                ' transaction Nothing.
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                Throw ErrorSQL
            Catch Excepcion As Exception
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                Throw Excepcion
            Finally
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                ' The transaction is disposed here as well, after its commit or rollback.
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(Constantes.MsgFinalizaSinError)
        End Function
    End Class
End Namespace
