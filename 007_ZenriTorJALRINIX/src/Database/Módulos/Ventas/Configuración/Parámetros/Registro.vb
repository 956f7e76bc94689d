' Holds the sales configuration flags stored in table vencfgpar, plus a special-parameters text
' kept in a separate table, and moves them between this object and MySQL. FillRecord reads the row
' through GetSentenciaSelect and FillRecordFromDataReader, then takes a snapshot into
' RegistroOriginal with InicializaRegistro. GetSentenciaUpdate compares against that snapshot so
' it can emit only the changed columns. UpdateRecord runs that statement in a transaction, binds
' values with AddParámetros, takes a new snapshot after commit and then stores the special
' parameters. RegistroOriginal starts as Nothing, so a load or an InicializaRegistro call must
' come before UpdateRecord.
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database

Namespace Database.Módulos.Ventas.Configuración.Parámetros

    ''' <summary>
    ''' Clase con la estructura de los registros de la tabla vencfgpar.
    ''' </summary>
    Public Class Registro

        Inherits Estructura

        ''' <summary>
        ''' Raised with a status text when a load or update starts, with the error status just
        ''' before an exception is rethrown, and with an empty string when the operation ends
        ''' normally.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Snapshot of the values as last loaded or saved. It stays Nothing until
        ''' InicializaRegistro runs, and GetSentenciaUpdate reads it without checking.
        ''' </summary>
        Private _RegistroOriginal As Registro

        ''' <summary>
        ''' Registro original.
        ''' </summary>
        ''' <returns></returns>
        Public Property RegistroOriginal() As Registro
            Get
                Return _RegistroOriginal
            End Get
            Set(ByVal value As Registro)
                _RegistroOriginal = value
            End Set
        End Property

        ''' <summary>
        ''' Inicializa la instancia de la clase.
        ''' </summary>
        Sub New()
            ' These defaults remain whenever a loaded column is NULL, because
            ' FillRecordFromDataReader only assigns non-null columns.
            VenderACero = False
            ModificarPrecio = ZenriTor.JALRINIX.Módulos.Enumeraciones.ModificarPrecioEnum.Permitir
            SolicitarVendedor = False
            TeléfonoObligado = False
            UnDocumentoPorPago = False
            ParámetrosEspeciales = ""
        End Sub

        ''' <summary>
        ''' Copía el contenido de la instancia a otro objeto.
        ''' </summary>
        ''' <param name="Destino"></param>
        Public Sub Clonar(ByRef Destino As Registro)
            ' Destino is ByRef and gets a brand-new instance, so no object the caller already held
            ' is modified. RegistroOriginal is not copied, so the clone has no snapshot of its
            ' own.
            Destino = New Registro
            With Destino
                .VenderACero = VenderACero
                .ModificarPrecio = ModificarPrecio
                .SolicitarVendedor = SolicitarVendedor
                .TeléfonoObligado = TeléfonoObligado
                .UnDocumentoPorPago = UnDocumentoPorPago
                .ParámetrosEspeciales = ParámetrosEspeciales
            End With
        End Sub


        ''' <summary>
        ''' Inicializa el registro original copiando el contenido de la instancia a RegistroOriginal.
        ''' </summary>
        Public Sub InicializaRegistro()
            ' RegistroOriginal is a property passed ByRef, so Visual Basic writes the new clone
            ' back through its setter after Clonar returns. Each call replaces the previous
            ' snapshot.
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Obtiene la estructura de las columnas de la tabla para crear la vista de columnas del formulario de selección de registros.
        ''' </summary>
        ''' <param name="CarpetaRegEdit"></param>
        ''' <returns></returns>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As Generic.List(Of ZenriTor.Core.Database.Bases.Columna)
            ' Builds five left-aligned, unformatted columns whose Campo names match the default
            ' field list of GetSentenciaSelect. ParámetrosEspeciales has no column, and
            ' CarpetaRegEdit does not affect the result.
            Return New Generic.List(Of ZenriTor.Core.Database.Bases.Columna) From
                {New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Vender a Cero", .Campo = "vcp_sin_pre", .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                 New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Modif. Precio", .Campo = "vcp_mod_pre", .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                 New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Pide Vend.", .Campo = "vcp_sol_ven", .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                 New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Tel. Oblig.", .Campo = "vcp_tel_obl", .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
                 New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Un Doc./Pago", .Campo = "vcp_un_doc", .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""}}
        End Function

        ''' <summary>
        '''  Agrega los parámetros del objeto al comando MySql.
        ''' </summary>
        ''' <param name="MySqlComando"></param>
        ''' <param name="Objeto"></param>
        ''' <param name="Sufijo"></param>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                ' Sufijo lets the original and current values sit in one command under different
                ' names, e.g. "@vcp_sin_pre" & SufijoOriginal next to "@vcp_sin_pre".
                ' ParámetrosEspeciales is never bound here.
                MySqlComando.Parameters.AddWithValue("@vcp_sin_pre" & Sufijo, .VenderACero)
                MySqlComando.Parameters.AddWithValue("@vcp_mod_pre" & Sufijo, .ModificarPrecio)
                MySqlComando.Parameters.AddWithValue("@vcp_sol_ven" & Sufijo, .SolicitarVendedor)
                MySqlComando.Parameters.AddWithValue("@vcp_tel_obl" & Sufijo, .TeléfonoObligado)
                MySqlComando.Parameters.AddWithValue("@vcp_un_doc" & Sufijo, .UnDocumentoPorPago)
            End With
        End Sub

        ''' <summary>
        ''' Obtiene la sentencia SELECT de la estructura.
        ''' </summary>
        ''' <param name="ListaCampos"></param>
        ''' <param name="Parámetros"></param>
        ''' <returns></returns>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "vcp_sin_pre,vcp_mod_pre,vcp_sol_ven,vcp_tel_obl,vcp_un_doc", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            ' ListaCampos is concatenated into the SQL text exactly as given. Filtering through
            ' Parámetros and the MySQL dialect are left to the shared
            ' Funciones.GetSentenciaSelect.
            Return Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM vencfgpar", Parámetros, Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Obtiene la sentencia UPDATE de la estructura.
        ''' </summary>
        ''' <returns></returns>
        Public Function GetSentenciaUpdate() As String
            ' Returns an empty string when none of the five columns differs from RegistroOriginal.
            ' ParámetrosEspeciales is not compared, so a change made only there produces no
            ' statement.
            Dim Sentencia As String = ""
            If VenderACero <> RegistroOriginal.VenderACero OrElse
               ModificarPrecio <> RegistroOriginal.ModificarPrecio OrElse
               SolicitarVendedor <> RegistroOriginal.SolicitarVendedor OrElse
               TeléfonoObligado <> RegistroOriginal.TeléfonoObligado OrElse
               UnDocumentoPorPago <> RegistroOriginal.UnDocumentoPorPago Then

                ' Example: if only VenderACero and UnDocumentoPorPago changed, the text grows to
                ' "UPDATE vencfgpar SET vcp_sin_pre = @vcp_sin_pre,vcp_un_doc = @vcp_un_doc," and
                ' the trailing comma is cut below. No WHERE clause is appended, so the statement
                ' applies to every row of the table.
                Sentencia = "UPDATE vencfgpar SET "

                If VenderACero <> RegistroOriginal.VenderACero Then
                    Sentencia &= "vcp_sin_pre = @vcp_sin_pre,"
                End If
                If ModificarPrecio <> RegistroOriginal.ModificarPrecio Then
                    Sentencia &= "vcp_mod_pre = @vcp_mod_pre,"
                End If
                If SolicitarVendedor <> RegistroOriginal.SolicitarVendedor Then
                    Sentencia &= "vcp_sol_ven = @vcp_sol_ven,"
                End If
                If TeléfonoObligado <> RegistroOriginal.TeléfonoObligado Then
                    Sentencia &= "vcp_tel_obl = @vcp_tel_obl,"
                End If
                If UnDocumentoPorPago <> RegistroOriginal.UnDocumentoPorPago Then
                    Sentencia &= "vcp_un_doc = @vcp_un_doc,"
                End If
                ' The outer condition guarantees that at least one assignment was appended, so
                ' there is always a trailing comma to remove.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)

                Sentencia &= ""
            End If
            Return Sentencia

        End Function

        ''' <summary>
        ''' Llena el registro.
        ''' </summary>
        ''' <param name="Parámetros"></param>
        ''' <returns></returns>
        Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            ' The status events bracket the whole load, including the special-parameter read
            ' further down.
            RaiseEvent EstatusChanged(EstatusOperaciones.CargarRegistro)
            Dim ContadorRegistros As Integer = 0
            Dim Sentencia As String = GetSentenciaSelect(, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection makes closing the reader in Finally also close the connection.
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Each row overwrites the fields and retakes the snapshot, so with several rows
                ' the last one wins while ContadorRegistros still counts all of them. With no
                ' rows, the fields and RegistroOriginal are left untouched.
                While DataReader.Read()
                    FillRecordFromDataReader(DataReader)
                    InicializaRegistro()
                    ContadorRegistros += 1
                End While
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                ' The error status is raised before rethrowing, and the special-parameter load
                ' below is skipped.
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            ' Any exception while reading the special parameters is swallowed.
            ' ParámetrosEspeciales keeps its previous value and the row count is still returned.
            Try
                Dim RegistroPE As New Database.Módulos.Comunes.ParámetrosEspeciales.Registro
                ' Special parameters are looked up by CampoAplicación equal to the quoted text of
                ' AplicacionesEnum.VEN.
                RegistroPE.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = Database.CampoAplicación & "=" & Database.ComillaSimple & ZenriTor.JALRINIX.Módulos.Aplicaciones.AplicacionesEnum.VEN.ToString & Database.ComillaSimple})
                If RegistroPE IsNot Nothing Then
                    ' This assignment happens after InicializaRegistro ran in the loop, so the
                    ' snapshot holds the value from before this load. GetSentenciaUpdate ignores
                    ' this field, so the change comparison is not affected.
                    ParámetrosEspeciales = RegistroPE.Parámetros
                End If
            Catch ex As Exception

            End Try
            RaiseEvent EstatusChanged("")
            Return ContadorRegistros
        End Function

        ''' <summary>
        ''' Llena los campos de la instancia de la clase leyendo los datos del DataReader.
        ''' </summary>
        ''' <param name="DataReader"></param>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)

            ' Each column is copied only when it is not NULL, so a NULL leaves the field's current
            ' value in place. Each value is converted implicitly from the reader's Object to the
            ' property type.
            If Not IsDBNull(DataReader("vcp_sin_pre")) Then
                VenderACero = DataReader("vcp_sin_pre")
            End If

            If Not IsDBNull(DataReader("vcp_mod_pre")) Then
                ModificarPrecio = DataReader("vcp_mod_pre")
            End If

            If Not IsDBNull(DataReader("vcp_sol_ven")) Then
                SolicitarVendedor = DataReader("vcp_sol_ven")
            End If

            If Not IsDBNull(DataReader("vcp_tel_obl")) Then
                TeléfonoObligado = DataReader("vcp_tel_obl")
            End If

            If Not IsDBNull(DataReader("vcp_un_doc")) Then
                UnDocumentoPorPago = DataReader("vcp_un_doc")
            End If

        End Sub

        ''' <summary>
        ''' Actualiza el registro.
        ''' </summary>
        ''' <returns></returns>
        Public Function UpdateRecord() As Integer
            ' RegistroOriginal must already be set, because GetSentenciaUpdate compares against
            ' it.
            RaiseEvent EstatusChanged(EstatusOperaciones.ActualizarRegistro)
            Dim ContadorRegistros As Integer = 0
            Dim Sentencia As String = ""
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                'Actualizar el registro en la tabla.
                Sentencia = GetSentenciaUpdate()
                ' An empty statement means no column changed. The transaction is then rolled back
                ' and 0 is returned without writing to vencfgpar.
                If Sentencia <> "" Then
                    MySqlComando.CommandText = Sentencia
                    'Limpiar los parámetros del comando MySql.
                    MySqlComando.Parameters.Clear()
                    'Asignar los parámetros originales al comando MySql.
                    AddParámetros(MySqlComando, RegistroOriginal, Database.SufijoOriginal)
                    'Asignar los parámetros actuales al comando MySql.
                    AddParámetros(MySqlComando, Me)
                    'Ejecutar la sentencia del comando MySql.
                    ContadorRegistros = MySqlComando.ExecuteNonQuery
                    'Aprobar la transacción.
                    MySqlTransacción.Commit()
                    'Actualizar el registro original con los parámetros actuales.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySql.Data.MySqlClient.MySqlException
                ' MySqlTransacción is still Nothing if Open or BeginTransaction failed, so a
                ' rollback is attempted only when a transaction exists.
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(EstatusOperaciones.ErrorOperación)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try
            ' This is reached only when the update block did not throw, including calls where no
            ' column changed. In each such case the special parameters are written through
            ' AddRecord(True) under catalog VEN and code NoAplica.
            Dim ParámetrosEspeciales As New Database.Módulos.Comunes.ParámetrosEspeciales.Registro
            ParámetrosEspeciales.Catálogo = ZenriTor.JALRINIX.Módulos.Aplicaciones.AplicacionesEnum.VEN.ToString
            ParámetrosEspeciales.Código = NoAplica
            ParámetrosEspeciales.Parámetros = Me.ParámetrosEspeciales
            ParámetrosEspeciales.AddRecord(True)
            RaiseEvent EstatusChanged("")
            ' The result is the affected-row count from ExecuteNonQuery, or 0 when nothing
            ' changed.
            Return ContadorRegistros
        End Function

    End Class

End Namespace
