' Holds the company record (names, address, phones, tax id, website, fiscal regime) and moves it
' to and from MySQL. FillRecord reads rows through FillRecordFromDataReader, then
' InicializaRegistro copies the loaded values into RegistroOriginal through Clonar. UpdateRecord
' later compares the edited fields against that snapshot in GetSentenciaUpdate, builds a SET list
' of only the changed columns, binds both versions with AddParámetros, and retakes the snapshot
' after commit. RegistroOriginal must be set before an update, and EstatusChanged reports each
' stage to listeners.
Imports MySql.Data

Namespace Database.Módulos.Generales.Empresa

    Public Class Registro : Inherits Estructura

        ''' <summary>
        ''' Carries status strings from Core.Database.Constantes.Estatus: a searching or updating
        ''' value when FillRecord or UpdateRecord starts, Error just before an exception is
        ''' rethrown, and Vacío only after a successful finish.
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' Gives every string an empty value and creates the nested Domicilio and RégimenFiscal
        ''' objects, so Clonar, AddParámetros and the comparisons in GetSentenciaUpdate can
        ''' dereference them before anything is loaded.
        ''' </summary>
        Public Sub New()

            NombreFiscal = ""
            NombreComercial = ""
            Domicilio = New JALRINIX.Bases.Templates.Domicilio
            Teléfono1 = ""
            Teléfono2 = ""
            RFC = ""
            PáginaWeb = ""
            RégimenFiscal = New Módulos.Sat.RégimenFiscal.Registro

        End Sub

        ''' <summary>
        ''' Destino is ByRef and is replaced with a new Registro, so the object the caller passed is
        ''' discarded and the caller's variable ends up pointing at the copy; the nested address and
        ''' fiscal regime are handed to their own Clonar methods with the new object's members.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)

            Destino = New Registro

            With Destino

                .NombreFiscal = NombreFiscal
                .NombreComercial = NombreComercial
                Domicilio.Clonar(.Domicilio)
                .Teléfono1 = Teléfono1
                .Teléfono2 = Teléfono2
                .RFC = RFC
                .PáginaWeb = PáginaWeb
                RégimenFiscal.Clonar(.RégimenFiscal)

            End With

        End Sub

        ''' <summary>
        ''' Snapshot of the values as last loaded or saved; GetSentenciaUpdate diffs against it and
        ''' UpdateRecord binds it with the _Original suffix. It stays Nothing until
        ''' InicializaRegistro runs, and GetSentenciaUpdate dereferences it without a check.
        ''' </summary>
        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' Because Clonar assigns its ByRef argument, this replaces RegistroOriginal with a fresh
        ''' copy of the current fields instead of changing the old snapshot in place.
        ''' </summary>
        Public Sub InicializaRegistro()

            Clonar(RegistroOriginal)

        End Sub

        ''' <summary>
        ''' Adds one parameter per persisted column, sixteen in all, each named by its
        ''' Constantes.Empresa constant plus Sufijo. Calling it twice with different suffixes lets
        ''' one command carry two full sets of values, as UpdateRecord does for the snapshot and the
        ''' edited record. Only the fiscal regime's Código is bound.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlClient.MySqlCommand,
                                        ByVal Objeto As Registro,
                                        Optional ByVal Sufijo As String = "")

            With Objeto

                MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_nom_fis & Sufijo, .NombreFiscal)
                MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_nom_com & Sufijo, .NombreComercial)
                With .Domicilio
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_cal & Sufijo, .Calle)
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_num_ext & Sufijo, .NúmeroExterior)
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_num_int & Sufijo, .NúmeroInterior)
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_col & Sufijo, .Colonia)
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_cp & Sufijo, .CódigoPostal)
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_ciu & Sufijo, .Ciudad)
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_mun & Sufijo, .Municipio)
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_est & Sufijo, .Estado)
                    MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_pai & Sufijo, .País)
                End With
                MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_tel1 & Sufijo, .Teléfono1)
                MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_tel2 & Sufijo, .Teléfono2)
                MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_rfc & Sufijo, .RFC)
                MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_web & Sufijo, .PáginaWeb)
                MySqlComando.Parameters.AddWithValue(Constantes.Empresa._gemp_reg_fis & Sufijo, .RégimenFiscal.Código)

            End With

        End Sub

        ''' <summary>
        ''' Places the field list between SelectSingle and FromSingle and lets
        ''' Core.Database.Funciones finish the statement with the optional Parámetros for MySQL. The
        ''' default list names the same sixteen columns that AddParámetros binds.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "gemp_nom_fis,gemp_nom_com,gemp_cal,gemp_num_ext,gemp_num_int,gemp_col,gemp_cp,gemp_ciu,gemp_mun,gemp_est,gemp_pai,gemp_tel1,gemp_tel2,gemp_rfc,gemp_web,gemp_reg_fis", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

            Return Core.Database.Funciones.GetSentenciaSelect(Constantes.Empresa.SelectSingle & ListaCampos & Constantes.Empresa.FromSingle, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)

        End Function

        ''' <summary>
        ''' Uses the fixed SelectForReports text instead of a caller-supplied field list; only the
        ''' optional Parámetros vary.
        ''' </summary>
        Public Shared Function GetaSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

            Return Core.Database.Funciones.GetSentenciaSelect(Constantes.Empresa.SelectForReports, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)

        End Function

        ''' <summary>
        ''' Returns an empty string when no tracked field differs from RegistroOriginal. Otherwise
        ''' it starts from UpdateSet and appends one column-equals-parameter fragment per changed
        ''' field. Example: if only Teléfono1 and RFC changed, the text is UpdateSet, the tel1
        ''' fragment, the rfc fragment without its final separator, then UpdateWhere.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String

            Dim SentenciaUpdate As String = ""

            ' This condition must list exactly the fields tested one by one below; if it were true
            ' while no inner test matched, the later trim would cut a character off UpdateSet
            ' itself. The Visual Basic string = operator treats Nothing and an empty string as
            ' equal, so a change between those two is not written.
            If (Not NombreFiscal = RegistroOriginal.NombreFiscal) OrElse
               (Not NombreComercial = RegistroOriginal.NombreComercial) OrElse
               (Not Domicilio.Calle = RegistroOriginal.Domicilio.Calle) OrElse
               (Not Domicilio.NúmeroExterior = RegistroOriginal.Domicilio.NúmeroExterior) OrElse
               (Not Domicilio.NúmeroInterior = RegistroOriginal.Domicilio.NúmeroInterior) OrElse
               (Not Domicilio.Colonia = RegistroOriginal.Domicilio.Colonia) OrElse
               (Not Domicilio.CódigoPostal = RegistroOriginal.Domicilio.CódigoPostal) OrElse
               (Not Domicilio.Ciudad = RegistroOriginal.Domicilio.Ciudad) OrElse
               (Not Domicilio.Municipio = RegistroOriginal.Domicilio.Municipio) OrElse
               (Not Domicilio.Estado = RegistroOriginal.Domicilio.Estado) OrElse
               (Not Domicilio.País = RegistroOriginal.Domicilio.País) OrElse
               (Not Teléfono1 = RegistroOriginal.Teléfono1) OrElse
               (Not Teléfono2 = RegistroOriginal.Teléfono2) OrElse
               (Not RFC = RegistroOriginal.RFC) OrElse
               (Not PáginaWeb = RegistroOriginal.PáginaWeb) OrElse
               (Not RégimenFiscal.Código = RegistroOriginal.RégimenFiscal.Código) Then

                SentenciaUpdate = Constantes.Empresa.UpdateSet

                If Not NombreFiscal = RegistroOriginal.NombreFiscal Then
                    ' Substring(1) drops the first character of the parameter constant to form the
                    ' column name on the left side, while the full constant stays as the bound
                    ' value on the right; every branch below follows this pattern.
                    SentenciaUpdate += Constantes.Empresa._gemp_nom_fis.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_nom_fis & Constantes.Empresa._punto_coma
                End If

                If Not NombreComercial = RegistroOriginal.NombreComercial Then
                    SentenciaUpdate += Constantes.Empresa._gemp_nom_com.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_nom_com & Constantes.Empresa._punto_coma
                End If

                With Domicilio

                    If Not .Calle = RegistroOriginal.Domicilio.Calle Then
                        SentenciaUpdate += Constantes.Empresa._gemp_cal.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_cal & Constantes.Empresa._punto_coma
                    End If

                    If Not .NúmeroExterior = RegistroOriginal.Domicilio.NúmeroExterior Then
                        SentenciaUpdate += Constantes.Empresa._gemp_num_ext.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_num_ext & Constantes.Empresa._punto_coma
                    End If

                    If Not .NúmeroInterior = RegistroOriginal.Domicilio.NúmeroInterior Then
                        SentenciaUpdate += Constantes.Empresa._gemp_num_int.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_num_int & Constantes.Empresa._punto_coma
                    End If

                    If Not .Colonia = RegistroOriginal.Domicilio.Colonia Then
                        SentenciaUpdate += Constantes.Empresa._gemp_col.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_col & Constantes.Empresa._punto_coma
                    End If

                    If Not .CódigoPostal = RegistroOriginal.Domicilio.CódigoPostal Then
                        SentenciaUpdate += Constantes.Empresa._gemp_cp.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_cp & Constantes.Empresa._punto_coma
                    End If

                    If Not .Ciudad = RegistroOriginal.Domicilio.Ciudad Then
                        SentenciaUpdate += Constantes.Empresa._gemp_ciu.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_ciu & Constantes.Empresa._punto_coma
                    End If

                    If Not .Municipio = RegistroOriginal.Domicilio.Municipio Then
                        SentenciaUpdate += Constantes.Empresa._gemp_mun.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_mun & Constantes.Empresa._punto_coma
                    End If

                    If Not .Estado = RegistroOriginal.Domicilio.Estado Then
                        SentenciaUpdate += Constantes.Empresa._gemp_est.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_est & Constantes.Empresa._punto_coma
                    End If

                    If Not .País = RegistroOriginal.Domicilio.País Then
                        SentenciaUpdate += Constantes.Empresa._gemp_pai.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_pai & Constantes.Empresa._punto_coma
                    End If

                End With

                If Not Teléfono1 = RegistroOriginal.Teléfono1 Then
                    SentenciaUpdate += Constantes.Empresa._gemp_tel1.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_tel1 & Constantes.Empresa._punto_coma
                End If

                If Not Teléfono2 = RegistroOriginal.Teléfono2 Then
                    SentenciaUpdate += Constantes.Empresa._gemp_tel2.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_tel2 & Constantes.Empresa._punto_coma
                End If

                If Not RFC = RegistroOriginal.RFC Then
                    SentenciaUpdate += Constantes.Empresa._gemp_rfc.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_rfc & Constantes.Empresa._punto_coma
                End If

                If Not PáginaWeb = RegistroOriginal.PáginaWeb Then
                    SentenciaUpdate += Constantes.Empresa._gemp_web.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_web & Constantes.Empresa._punto_coma
                End If

                If Not RégimenFiscal.Código = RegistroOriginal.RégimenFiscal.Código Then
                    SentenciaUpdate += Constantes.Empresa._gemp_reg_fis.Substring(1) & Constantes.Empresa.Igual & Constantes.Empresa._gemp_reg_fis & Constantes.Empresa._punto_coma
                End If

                ' Removes the one trailing character left by the last _punto_coma, which assumes
                ' that separator is a single character; the outer condition guarantees at least
                ' one fragment was appended.
                SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)

                SentenciaUpdate += Constantes.Empresa.UpdateWhere

            End If

            Return SentenciaUpdate

        End Function

        ''' <summary>
        ''' Loads this instance from the rows the statement matches and returns how many were read.
        ''' Every row is copied into the same object and snapshotted again, so with several rows the
        ''' last one wins while the count includes them all; with no rows the fields keep their
        ''' prior values and 0 is returned.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.BuscandoRegistro)

            Dim RegistrosLeídos As Integer = 0

            Dim Sentencia As String = GetSentenciaSelect(Constantes.Empresa.SelectWhere, Parámetros)

            Dim MySqlConexión As New MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySqlClient.MySqlDataReader = Nothing
            Try

                MySqlConexión.Open()

                ' CommandBehavior.CloseConnection makes closing the reader in Finally also close
                ' the connection.
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While DataReader.Read

                    FillRecordFromDataReader(DataReader)

                    'Inicializa el comparador
                    InicializaRegistro()

                    RegistrosLeídos += 1

                End While

            Catch ex As MySqlClient.MySqlException

                ' The error status is raised before rethrowing, so on failure the caller never
                ' receives the closing Vacío status.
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
        ''' Columns holding DBNull are skipped rather than cleared, so a null leaves the property
        ''' with its previous value: the constructor's empty string for a fresh object, or the
        ''' earlier row's value during FillRecord.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlClient.MySqlDataReader)

            If Not IsDBNull(DataReader(Constantes.Empresa._gemp_nom_fis)) Then
                NombreFiscal = DataReader(Constantes.Empresa._gemp_nom_fis)
            End If

            If Not IsDBNull(DataReader(Constantes.Empresa._gemp_nom_com)) Then
                NombreComercial = DataReader(Constantes.Empresa._gemp_nom_com)
            End If

            With Domicilio

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_cal)) Then
                    .Calle = DataReader(Constantes.Empresa._gemp_cal)
                End If

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_num_ext)) Then
                    .NúmeroExterior = DataReader(Constantes.Empresa._gemp_num_ext)
                End If

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_num_int)) Then
                    .NúmeroInterior = DataReader(Constantes.Empresa._gemp_num_int)
                End If

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_col)) Then
                    .Colonia = DataReader(Constantes.Empresa._gemp_col)
                End If

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_cp)) Then
                    .CódigoPostal = DataReader(Constantes.Empresa._gemp_cp)
                End If

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_ciu)) Then
                    .Ciudad = DataReader(Constantes.Empresa._gemp_ciu)
                End If

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_mun)) Then
                    .Municipio = DataReader(Constantes.Empresa._gemp_mun)
                End If

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_est)) Then
                    .Estado = DataReader(Constantes.Empresa._gemp_est)
                End If

                If Not IsDBNull(DataReader(Constantes.Empresa._gemp_pai)) Then
                    .País = DataReader(Constantes.Empresa._gemp_pai)
                End If

            End With

            If Not IsDBNull(DataReader(Constantes.Empresa._gemp_tel1)) Then
                Teléfono1 = DataReader(Constantes.Empresa._gemp_tel1)
            End If

            If Not IsDBNull(DataReader(Constantes.Empresa._gemp_tel2)) Then
                Teléfono2 = DataReader(Constantes.Empresa._gemp_tel2)
            End If

            If Not IsDBNull(DataReader(Constantes.Empresa._gemp_rfc)) Then
                RFC = DataReader(Constantes.Empresa._gemp_rfc)
            End If

            If Not IsDBNull(DataReader(Constantes.Empresa._gemp_web)) Then
                PáginaWeb = DataReader(Constantes.Empresa._gemp_web)
            End If

            ' The fiscal regime reads its own columns from the same reader, so any statement used
            ' here must also select the columns RégimenFiscal expects.
            RégimenFiscal.FillRecordFromDataReader(DataReader)

        End Sub

        ''' <summary>
        ''' Writes only the changed columns and returns the affected row count. It returns 0 when
        ''' GetSentenciaUpdate finds nothing to change, and then rolls back the opened transaction.
        ''' After a commit the snapshot is retaken, so a second call without new edits produces no
        ''' statement.
        ''' </summary>
        Public Function UpdateRecord() As Integer

            RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.ActualizandoRegistro)

            Dim RegistrosAfectados As Integer = 0

            Dim SentenciaSQL As String = Constantes.Empresa.Vacío

            Dim MySqlConexión As New MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlClient.MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)
            Try

                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                ' The statement is built after the connection and transaction are open, so the
                ' diff reflects the fields at this moment; RegistroOriginal must already be set.
                SentenciaSQL = GetSentenciaUpdate()

                If Not (SentenciaSQL = Constantes.Empresa.Vacío) Then

                    MySqlComando.CommandText = SentenciaSQL

                    ' Clearing first leaves only the two sets bound next: snapshot values with the
                    ' _Original suffix and current values with the Vacío suffix.
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, RegistroOriginal, Constantes.Empresa._Original)
                    AddParámetros(MySqlComando, Me, Constantes.Empresa.Vacío)

                    RegistrosAfectados = MySqlComando.ExecuteNonQuery()

                    MySqlTransacción.Commit()

                    ' Retaken only after Commit, so if execution or commit throws,
                    ' RegistroOriginal keeps the old values and a retry diffs against them again.
                    InicializaRegistro()

                Else

                    MySqlTransacción.Rollback()

                End If

            Catch ex As MySqlClient.MySqlException

                ' The transaction is still Nothing when Open or BeginTransaction fails, hence the
                ' check before rolling back.
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Error)

                Throw ex

            Catch ex As Exception

                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Error)

                Throw ex

            Finally

                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()

                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()

                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(Core.Database.Constantes.Estatus.Vacío)

            Return RegistrosAfectados

        End Function

    End Class

End Namespace
