' Keeps the inventory configuration settings and moves them between this object and a MySQL table.
' FillRecord reads rows through GetSentenciaSelect and FillRecordFromDataReader, then
' InicializaRegistro copies the loaded values into RegistroOriginal through Clonar. That snapshot
' is the state the other methods share: GetSentenciaUpdate compares each setting against it to
' write only changed columns, and UpdateRecord binds both the snapshot and the current values with
' AddParámetros, then takes a new snapshot after the commit. RegistroOriginal must be set, by
' FillRecord or InicializaRegistro, before an update statement is built.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.Constantes

Namespace Database.Módulos.Inventarios.Configuración.Parámetros

    Public Class Registro

        Inherits Estructura

        ''' <summary>
        ''' Raised with a status message when a read or update starts, with an error message when it
        ''' fails, and with an empty string when it ends normally; after a failure the empty message
        ''' is not raised, because the rethrown exception leaves the method first.
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' Snapshot of the values as last loaded or saved; it is a separate instance, so edits to
        ''' this object do not reach it, and it stays Nothing until InicializaRegistro runs.
        ''' </summary>
        Private mRegistroOriginal As Registro

        Public Property RegistroOriginal As Registro
            Get
                Return mRegistroOriginal
            End Get
            Set(value As Registro)
                mRegistroOriginal = value
            End Set
        End Property

        ''' <summary>
        ''' These defaults stay in place for any column that FillRecordFromDataReader finds as
        ''' DBNull.
        ''' </summary>
        Public Sub New()

            ValidarExistencia = TipoValidaciónEnum.Avisar
            PermitirDuplicados = False
            PermitirMultiselección = False
            ConteoHost = Cadena_Vacía
            ConteoUUID = Cadena_Vacía
            CalcularPrecios = RecalcularPreciosEnum.No_Recalcular
            ModificarCostoEnEntradas = False

        End Sub

        ''' <summary>
        ''' Always builds a new instance rather than filling an existing one, so the copy shares no
        ''' reference with this object; RegistroOriginal of the copy is left Nothing.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)

            Destino = New Registro

            With Destino

                .ValidarExistencia = ValidarExistencia
                .PermitirDuplicados = PermitirDuplicados
                .PermitirMultiselección = PermitirMultiselección
                .ConteoHost = ConteoHost
                .ConteoUUID = ConteoUUID
                .CalcularPrecios = CalcularPrecios
                .ModificarCostoEnEntradas = ModificarCostoEnEntradas

            End With

        End Sub

        Public Sub InicializaRegistro()

            ' Passing a property ByRef makes Visual Basic write the new clone back through the
            ' RegistroOriginal setter after the call, which is how the snapshot gets replaced.
            Clonar(RegistroOriginal)

        End Sub

        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)

            Return New List(Of Columna) From {
                                            New Columna With {.Texto = CampoForFindRecord_Cantidad_Validar_Existencia, .Campo = Campo_Cantidad_Validar_Existencia, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = CampoForFindRecord_Cantidad_Validar_Existencia_FORMATO}
                                            }

        End Function

        ''' <summary>
        ''' Sufijo lets one command hold two sets of the seven parameters under different names;
        ''' UpdateRecord adds the snapshot with Sufijo_Parámetro_Valor_Original and the current
        ''' values with no suffix.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional Sufijo As String = Cadena_Vacía)

            With Objeto

                MySqlComando.Parameters.AddWithValue(Parámetro_Cantidad_Validar_Existencia & Sufijo, .ValidarExistencia)
                MySqlComando.Parameters.AddWithValue(Parámetro_Permitir_Duplicados & Sufijo, .PermitirDuplicados)
                MySqlComando.Parameters.AddWithValue(Parámetro_Permitir_Multiselección & Sufijo, .PermitirMultiselección)
                MySqlComando.Parameters.AddWithValue(Parámetro_Conteo_Host & Sufijo, .ConteoHost)
                MySqlComando.Parameters.AddWithValue(Parámetro_Conteo_UUID & Sufijo, .ConteoUUID)
                MySqlComando.Parameters.AddWithValue(Parámetro_Calcular_Precios & Sufijo, .CalcularPrecios)
                MySqlComando.Parameters.AddWithValue(Parámetro_Modificar_Costo_En_Entradas & Sufijo, .ModificarCostoEnEntradas)

            End With

        End Sub

        ''' <summary>
        ''' The default list names the seven columns that FillRecordFromDataReader looks up by name,
        ''' so a shorter list passed here makes that lookup fail.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "icp_val_exi,icp_per_dup,icp_per_mul,icp_con_host,icp_con_uuid,icp_cal_pre,icp_mod_cos", Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentenciaSelectPrefijo & ListaCampos & SentenciaSelectSufijo, Parámetros, ServidoresEnum.MySql, True)

        End Function

        Public Function GetSentenciaUpdate() As String

            ' An unchanged record therefore yields an empty statement, which UpdateRecord treats
            ' as nothing to save.
            GetSentenciaUpdate = Cadena_Vacía

            ' When RegistroOriginal is Nothing these comparisons throw a NullReferenceException.
            If ValidarExistencia <> RegistroOriginal.ValidarExistencia OrElse PermitirDuplicados <> RegistroOriginal.PermitirDuplicados OrElse PermitirMultiselección <> RegistroOriginal.PermitirMultiselección OrElse ConteoHost <> RegistroOriginal.ConteoHost OrElse ConteoUUID <> RegistroOriginal.ConteoUUID OrElse CalcularPrecios <> RegistroOriginal.CalcularPrecios OrElse ModificarCostoEnEntradas <> RegistroOriginal.ModificarCostoEnEntradas Then

                GetSentenciaUpdate = SentenciaUpdatePrefijo

                If ValidarExistencia <> RegistroOriginal.ValidarExistencia Then

                    GetSentenciaUpdate &= $"{Campo_Cantidad_Validar_Existencia}={Parámetro_Cantidad_Validar_Existencia},"

                End If

                If PermitirDuplicados <> RegistroOriginal.PermitirDuplicados Then

                    GetSentenciaUpdate &= $"{Campo_Permitir_Duplicados}={Parámetro_Permitir_Duplicados},"

                End If

                If PermitirMultiselección <> RegistroOriginal.PermitirMultiselección Then

                    GetSentenciaUpdate &= $"{Campo_Permitir_Multiselección}={Parámetro_Permitir_Multiselección},"

                End If

                If ConteoHost <> RegistroOriginal.ConteoHost Then

                    GetSentenciaUpdate &= $"{Campo_Conteo_Host}={Parámetro_Conteo_Host},"

                End If

                If ConteoUUID <> RegistroOriginal.ConteoUUID Then

                    GetSentenciaUpdate &= $"{Campo_Conteo_UUID}={Parámetro_Conteo_UUID},"

                End If

                If CalcularPrecios <> RegistroOriginal.CalcularPrecios Then

                    GetSentenciaUpdate &= $"{Campo_Calcular_Precios}={Parámetro_Calcular_Precios},"

                End If

                If ModificarCostoEnEntradas <> RegistroOriginal.ModificarCostoEnEntradas Then

                    GetSentenciaUpdate &= $"{Campo_Modificar_Costo_En_Entradas}={Parámetro_Modificar_Costo_En_Entradas},"

                End If

                ' Each changed field added a trailing comma, so the last character is dropped; if
                ' only ConteoHost changed, the prefix followed by
                ' Campo_Conteo_Host=Parámetro_Conteo_Host, loses its final comma. The outer If
                ' guarantees at least one piece was appended, so the trim never reaches the
                ' prefix.
                GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)

            End If

        End Function

        ''' <summary>
        ''' Returns the number of rows read; with several rows each one overwrites the last, so the
        ''' final row wins, and with none the values and RegistroOriginal stay as they were and 0 is
        ''' returned.
        ''' </summary>
        Public Overloads Function FillRecord(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(Leyendo_Registro)

            FillRecord = 0

            Dim Sentencia As String = GetSentenciaSelect(, Parámetros)
            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()

                ' CloseConnection makes closing the reader in Finally also close the connection.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlDataReader.Read

                    FillRecordFromDataReader(MySqlDataReader)

                    ' Taking the snapshot after each row keeps RegistroOriginal equal to the
                    ' loaded values, so GetSentenciaUpdate returns empty until something is
                    ' edited.
                    InicializaRegistro()

                    FillRecord += 1

                End While

            Catch MySqlException As MySqlException

                RaiseEvent EstatusChanged(Error_Leer_Registros)

                Throw MySqlException

            Catch Exception As Exception

                RaiseEvent EstatusChanged(Error_Leer_Registros)

                Throw Exception

            Finally

                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close() ' Cerrar el DataReader

                If MySqlComando IsNot Nothing Then MySqlComando.Dispose() ' Liberar el MySqlComando

                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(Cadena_Vacía)

        End Function

        ''' <summary>
        ''' A DBNull column leaves the property at its current value; the two enum columns are
        ''' converted with CType, and the rest rely on implicit conversion of the stored value.
        ''' </summary>
        Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)

            With DataReader

                If Not IsDBNull(.Item(Campo_Cantidad_Validar_Existencia)) Then Me.ValidarExistencia = CType(.Item(Campo_Cantidad_Validar_Existencia), TipoValidaciónEnum)
                If Not IsDBNull(.Item(Campo_Permitir_Duplicados)) Then Me.PermitirDuplicados = .Item(Campo_Permitir_Duplicados)
                If Not IsDBNull(.Item(Campo_Permitir_Multiselección)) Then Me.PermitirMultiselección = .Item(Campo_Permitir_Multiselección)
                If Not IsDBNull(.Item(Campo_Conteo_Host)) Then Me.ConteoHost = .Item(Campo_Conteo_Host)
                If Not IsDBNull(.Item(Campo_Conteo_UUID)) Then Me.ConteoUUID = .Item(Campo_Conteo_UUID)
                If Not IsDBNull(.Item(Campo_Calcular_Precios)) Then Me.CalcularPrecios = CType(.Item(Campo_Calcular_Precios), RecalcularPreciosEnum)
                If Not IsDBNull(.Item(Campo_Modificar_Costo_En_Entradas)) Then Me.ModificarCostoEnEntradas = .Item(Campo_Modificar_Costo_En_Entradas)

            End With

        End Sub

        ''' <summary>
        ''' Returns the rows affected, or 0 when nothing differs from RegistroOriginal, in which
        ''' case the transaction is rolled back without running anything.
        ''' </summary>
        Public Function UpdateRecord() As Integer

            RaiseEvent EstatusChanged(Actualizando_Registro)

            UpdateRecord = 0

            Dim Sentencia As String = GetSentenciaUpdate() ' Obtenemos la cadena de Sentencia para actualizar
            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            Try

                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaUpdate() ' Obtenemos la cadena de Sentencia para actualizar

                If Sentencia <> Cadena_Vacía Then

                    MySqlComando.CommandText = Sentencia

                    MySqlComando.Parameters.Clear()

                    ' Binding both sets lets the statement refer to the old and the new values
                    ' under distinct parameter names.
                    Registro.AddParámetros(MySqlComando, RegistroOriginal, Sufijo_Parámetro_Valor_Original)
                    Registro.AddParámetros(MySqlComando, Me)

                    UpdateRecord = MySqlComando.ExecuteNonQuery

                    MySqlTransacción.Commit()

                    ' The new snapshot is taken only after Commit, so after a failed update the
                    ' same changes are still detected on the next attempt.
                    Me.InicializaRegistro()

                Else

                    MySqlTransacción.Rollback()

                End If

            Catch MySqlException As MySqlException

                ' The check covers failures raised before BeginTransaction, such as in Open, when
                ' there is no transaction to roll back.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(Error_Leer_Registros)

                Throw MySqlException

            Catch Exception As Exception

                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(Error_Leer_Registros)

                Throw Exception

            Finally

                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()

                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(Cadena_Vacía)

        End Function

    End Class

End Namespace
