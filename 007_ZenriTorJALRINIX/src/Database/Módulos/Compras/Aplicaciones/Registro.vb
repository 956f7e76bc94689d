' Loads, inserts, updates and deletes single rows of the comapl table in MySQL, using the column
' values inherited from Estructura. Each loaded row, and each successful insert or update, ends
' with InicializaRegistro, which stores a copy of the current values in RegistroOriginal.
' GetSentenciaUpdate compares against that copy so that only changed columns are written, and
' UpdateRecord binds both sets of values. Shared helpers build SQL text from constant fragments
' and bind the seven values as named parameters. Each data method opens its own connection,
' reports progress through EstatusChanged, rolls back any open transaction on error and rethrows.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones

Namespace Database.Módulos.Compras.Aplicaciones
''' <summary>
''' Registro de la tabla APLICACIONES.
''' </summary>
Public Class Registro
    Inherits Estructura

    Public Event EstatusChanged(ByVal Estatus As String)

#Region "Inicializa Registro"

    ''' <summary>
    ''' Snapshot of the values as last loaded or saved. It is Nothing until InicializaRegistro runs,
    ''' and GetSentenciaUpdate and UpdateRecord read it without a check, so they need a prior load,
    ''' insert or InicializaRegistro call.
    ''' </summary>
    Private mRegistroOriginal As Registro

    Public Property RegistroOriginal() As Registro
        Get
            RegistroOriginal = mRegistroOriginal
        End Get
        Set(ByVal Valor As Registro)
            mRegistroOriginal = Valor
        End Set
    End Property

    ''' <summary>
    ''' Sets the key and text columns to Cadena.Vacía and the numeric columns to 0.
    ''' FillRecordFromDataReader leaves these defaults in place for columns that come back NULL.
    ''' </summary>
    Public Sub New()

        Sucursal = Cadena.Vacía
        Tipo = 0
        Folio = Cadena.Vacía
        ReferenciaTipo = 0
        ReferenciaFolio = Cadena.Vacía
        ReferenciaProveedor = Cadena.Vacía
        Importe = 0

    End Sub

    ''' <summary>
    ''' Always replaces Destino with a new object, so the caller's variable is overwritten rather
    ''' than filled in. Only the seven table columns are copied; the copy's
    ''' ReferenciaTipoAbreviatura, DocumentoRelacionado and RegistroOriginal stay Nothing.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)

        Destino = New Registro
        With Destino

            .Sucursal = Sucursal
            .Tipo = Tipo
            .Folio = Folio
            .ReferenciaTipo = ReferenciaTipo
            .ReferenciaFolio = ReferenciaFolio
            .ReferenciaProveedor = ReferenciaProveedor
            .Importe = Importe

        End With

    End Sub

    Public Sub InicializaRegistro()

        ' The property is passed ByRef, so Visual Basic writes the new object back through the
        ' RegistroOriginal setter after Clonar returns. The snapshot is therefore a separate
        ' object, and later edits to this record do not change it.
        Clonar(RegistroOriginal)

    End Sub

#End Region

#Region "Funciones para la forma de búsqueda de registros"

    ''' <summary>
    ''' Returns one search-grid column per table field, in the same order as ListaCampos. The
    ''' columns read into Tipo, ReferenciaTipo and Importe by FillRecordFromDataReader are
    ''' right-aligned with numeric formats; the text columns are left-aligned and unformatted.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)

        GetColumnasForFindRecord = New List(Of Columna) From {
            New Columna With {.Texto = APLTC1, .Campo = CASC1, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
            New Columna With {.Texto = APLTP1, .Campo = CASP1, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = FormatoNuméricoTotales},
            New Columna With {.Texto = APLTS2, .Campo = CASS2, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
            New Columna With {.Texto = APLTP0, .Campo = CARP0, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = FormatoNuméricoTotales},
            New Columna With {.Texto = APLTS1, .Campo = CARS1, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
            New Columna With {.Texto = APLTSP, .Campo = CARSP, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena.Vacía},
            New Columna With {.Texto = APLTN1, .Campo = CANN1, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = FormatoNuméricoComercial}
        }

    End Function

    ''' <summary>
    ''' Binds all seven values under fixed parameter names with Sufijo appended. The suffix lets one
    ''' command carry two sets, as in UpdateRecord: original values under Sufijo.Original and
    ''' current values with no suffix. Parameters are added, never replaced, so callers clear the
    ''' collection first.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro,
                                    Optional ByVal Sufijo As String = "")

        With Objeto

            MySqlComando.Parameters.AddWithValue(CAS + Sufijo, .Sucursal)
            MySqlComando.Parameters.AddWithValue(CAP + Sufijo, .Tipo)
            MySqlComando.Parameters.AddWithValue(CAF + Sufijo, .Folio)
            MySqlComando.Parameters.AddWithValue(CAR + Sufijo, .ReferenciaTipo)
            MySqlComando.Parameters.AddWithValue(CARF + Sufijo, .ReferenciaFolio)
            MySqlComando.Parameters.AddWithValue(CARV + Sufijo, .ReferenciaProveedor)
            MySqlComando.Parameters.AddWithValue(CAN + Sufijo, .Importe)

        End With

    End Sub

    ''' <summary>
    ''' Obtiene la sentencia para seleccionar registros de la base de datos.
    ''' </summary>
    ''' <param name="ListaCampos">Lista de campos a obtener.</param>
    ''' <returns>Consulta SELECT.</returns>
    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos,
                                              Optional ByVal Parámetros As Parámetros = Nothing) As String

        ' Places the column list between SSELECT and CAR3, then hands that text, Parámetros and
        ' the MySQL server type to Funciones.GetSentenciaSelect, which returns the final
        ' statement.
        GetSentenciaSelect = Funciones.GetSentenciaSelect(SSELECT + ListaCampos + CAR3,
            Parámetros, ServidoresEnum.MySQL, True)

    End Function

    Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord,
                                                           Optional ByVal Parámetros As Parámetros = Nothing) As String

        GetSentenciaSelectForFindRecord = Funciones.GetSentenciaSelect(SSELECT + ListaCamposForFindRecord + CAR3,
            Parámetros, ServidoresEnum.MySQL, True)

    End Function

    Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String

        GetSentenciaSelectForReports = Funciones.GetSentenciaSelect(SSELECT + ListaCamposForReports + CAR3,
            Parámetros, ServidoresEnum.MySQL, True)

    End Function

    Public Shared Function GetSentenciaInsert() As String

        ' Built only from constants, never from the record's values, so the data reaches the
        ' server solely through the parameters that AddParámetros binds.
        GetSentenciaInsert = SINSERT + ListaCampos + CAR3 +
            CAR15 + CASS3 + CASP3 + CASS4 + CARP3 + CARS3 + CARS4 + CANS3 + CAR16

    End Function

    Public Shared Function GetSentenciaDelete() As String

        ' Fixed text with three conditions joined by CaY. The conditions refer to CAS, CAP and
        ' CAF, which are the names AddParámetros binds to Sucursal, Tipo and Folio when no suffix
        ' is given.
        GetSentenciaDelete = SDELETE +
            CARC1 + CAO + CAS + CIG + CASP2 + CaY +
            CARC2 + CAO + CAP + CIG + CASP3 + CaY +
            CARC3 + CAO + CAF + CIG + CASP4

    End Function

    Public Function GetSentenciaUpdate() As String

        ' An empty result means nothing differs from RegistroOriginal, and UpdateRecord then rolls
        ' back without executing anything.
        GetSentenciaUpdate = Cadena.Vacía

        If Sucursal <> RegistroOriginal.Sucursal OrElse Tipo <> RegistroOriginal.Tipo OrElse Folio <> RegistroOriginal.Folio _
        OrElse ReferenciaTipo <> RegistroOriginal.ReferenciaTipo OrElse ReferenciaFolio <> RegistroOriginal.ReferenciaFolio _
        OrElse ReferenciaProveedor <> RegistroOriginal.ReferenciaProveedor OrElse Importe <> RegistroOriginal.Importe Then

            ' The fixed head and every fragment appended below end with CaComa, so the Substring
            ' afterwards removes one character from the end of the last CaComa before CAR16 closes
            ' the statement. For example, if only Importe changed, the text is SUPDATE, the fixed
            ' head, then CAN + CAI + CAN, then CAR16.
            GetSentenciaUpdate = SUPDATE + CASC1 + CAI + CASS3 + CaComa

            If Sucursal <> RegistroOriginal.Sucursal Then GetSentenciaUpdate += CAS + CAI + CAS + CaComa
            If Tipo <> RegistroOriginal.Tipo Then GetSentenciaUpdate += CAP + CAI + CAP + CaComa
            If Folio <> RegistroOriginal.Folio Then GetSentenciaUpdate += CAF + CAI + CAF + CaComa
            If ReferenciaTipo <> RegistroOriginal.ReferenciaTipo Then GetSentenciaUpdate += CAR + CAI + CAR + CaComa
            If ReferenciaFolio <> RegistroOriginal.ReferenciaFolio Then GetSentenciaUpdate += CARF + CAI + CARF + CaComa
            If ReferenciaProveedor <> RegistroOriginal.ReferenciaProveedor Then GetSentenciaUpdate += CARV + CAI + CARV + CaComa
            If Importe <> RegistroOriginal.Importe Then GetSentenciaUpdate += CAN + CAI + CAN + CaComa

            GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)

            GetSentenciaUpdate += CAR16

        End If

    End Function

    Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer

        RaiseEvent EstatusChanged(Mensajes.GRLMSG1006)

        FillRecord = 0

        ' Each matching row overwrites the same fields, so with several rows the object ends up
        ' holding the last one and the return value is the row count. With no rows, the fields and
        ' RegistroOriginal are left untouched and 0 is returned.
        Dim SentenciaSQL As String = GetSentenciaSelect(CamposSelect, Parámetros)
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try

            MySqlConexión.Open()
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Do While DataReader.Read

                FillRecordFromDataReader(DataReader)
                InicializaRegistro()
                FillRecord += 1

            Loop

        Catch MySQLEx As MySqlException

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw MySQLEx

        Catch Ex As Exception

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw Ex

        Finally

            If Not DataReader Is Nothing Then DataReader.Close()
            If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
            If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

        End Try

        RaiseEvent EstatusChanged(Cadena.Vacía)

    End Function

    Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)

        ' A NULL column keeps the property's current value. For a new object that is the
        ' constructor default, but in FillRecord it is the previous row's value when several rows
        ' are read.
        If Not IsDBNull(DataReader.Item(CASC1)) Then Sucursal = CStr(DataReader(CASC1))
        If Not IsDBNull(DataReader.Item(CASP1)) Then Tipo = CShort(DataReader(CASP1))
        If Not IsDBNull(DataReader.Item(CASS2)) Then Folio = CStr(DataReader(CASS2))
        If Not IsDBNull(DataReader.Item(CARP0)) Then ReferenciaTipo = CShort(DataReader(CARP0))
        If Not IsDBNull(DataReader.Item(CARS1)) Then ReferenciaFolio = CStr(DataReader(CARS1))
        If Not IsDBNull(DataReader.Item(CARSP)) Then ReferenciaProveedor = CStr(DataReader(CARSP))
        If Not IsDBNull(DataReader.Item(CANN1)) Then Importe = CDec(DataReader(CANN1))

    End Sub

    Public Function AddRecord() As Integer

        RaiseEvent EstatusChanged(Mensajes.GRLMSG1002)

        AddRecord = 0

        Dim SentenciaSQL As String = Cadena.Vacía
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        ' The transaction variable is still Nothing here and is set only after Open succeeds,
        ' which is why each handler checks it before rolling back.
        Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)

        Try

            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            SentenciaSQL = GetSentenciaInsert()
            If SentenciaSQL <> Cadena.Vacía Then

                MySqlComando.CommandText = SentenciaSQL
                MySqlComando.Parameters.Clear()

                AddParámetros(MySqlComando, Me)

                ' ExecuteNonQuery returns the number of affected rows, and that count becomes the
                ' result.
                AddRecord = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()

                ' Taking the snapshot after commit makes the inserted values the baseline, so a
                ' following UpdateRecord writes only changes made after the insert.
                InicializaRegistro()

            Else

                MySqlTransacción.Rollback()

            End If

        Catch MySQLEx As MySqlException

            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw MySQLEx

        Catch Ex As Exception

            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw Ex

        Finally

            If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
            If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

        End Try

        RaiseEvent EstatusChanged(Cadena.Vacía)

    End Function

    Public Function UpdateRecord() As Integer

        RaiseEvent EstatusChanged(Mensajes.GRLMSG1003)

        UpdateRecord = 0

        Dim SentenciaSQL As String = Cadena.Vacía
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)

        Try

            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            SentenciaSQL = GetSentenciaUpdate()
            If SentenciaSQL <> Cadena.Vacía Then

                MySqlComando.CommandText = SentenciaSQL
                MySqlComando.Parameters.Clear()

                ' Original values go under the Sufijo.Original names and current values under the
                ' plain names, so the statement can match the row by its stored values and write
                ' its new ones.
                AddParámetros(MySqlComando, RegistroOriginal, Sufijo.Original)
                AddParámetros(MySqlComando, Me)

                UpdateRecord = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()

                ' Re-snapshotting after commit means a second UpdateRecord with no further edits
                ' finds no differences and executes nothing.
                InicializaRegistro()

            Else

                MySqlTransacción.Rollback()

            End If

        Catch MySQLEx As MySqlException

            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw MySQLEx

        Catch Ex As Exception

            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()

            RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
            Throw Ex

        Finally

            If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
            If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

        End Try

        RaiseEvent EstatusChanged(Cadena.Vacía)

    End Function

    Public Function DeleteRecord() As Integer

        RaiseEvent EstatusChanged(Mensajes.GRLMSG1005)

        DeleteRecord = 0

        Dim SentenciaSQL As String = GetSentenciaDelete()

        If SentenciaSQL <> Cadena.Vacía Then

            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MySqlTransacción)

            MySqlComando.Parameters.Clear()
            ' Unlike UpdateRecord, this binds only the current values, so rows are matched by the
            ' present Sucursal, Tipo and Folio, not by RegistroOriginal.
            AddParámetros(MySqlComando, Me)

            Try

                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction

                ' Returns the number of rows deleted, which is 0 when no row matches.
                ' RegistroOriginal is not refreshed afterwards.
                DeleteRecord = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()

            Catch MySQLEx As MySqlException

                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
                Throw MySQLEx

            Catch Ex As Exception

                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(Mensajes.GRLMSG2002)
                Throw Ex

            Finally

                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

            End Try

        End If

        RaiseEvent EstatusChanged(Cadena.Vacía)

    End Function

#End Region

End Class
End Namespace
