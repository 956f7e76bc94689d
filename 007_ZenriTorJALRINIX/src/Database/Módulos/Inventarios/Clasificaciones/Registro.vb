' Represents one inventory classification row and handles its persistence in MySQL. Statement text
' comes from resource strings, and SELECTs go through the shared Funciones.GetSentenciaSelect
' helper. Loading a row (FillRecord, or FillRecordFromDataReader followed by InicializaRegistro)
' copies the current values into RegistroOriginal; GetSentenciaUpdate and UpdateRecord compare
' against that snapshot, so it must be set before an update. Each database method opens its own
' connection, reports progress through EstatusChanged and rethrows any failure after reporting the
' error message; writes run inside a transaction and refresh the snapshot after committing.
Imports System.Collections.Generic
Imports System.Data
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Inventarios.Clasificaciones
    ''' <summary>
    ''' Inherits the four data properties from Estructura and adds the snapshot used for change
    ''' detection plus the data-access methods.
    ''' </summary>
    Public Class Registro

        Inherits Estructura

        ''' <summary>
        ''' Carries an operation-specific message at the start, the error message before a rethrow,
        ''' and the empty resource when an operation finishes without an exception.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#Region "Propiedades"
        ''' <summary>Utilizado para saber si hubo modificaciones al cargar el registro desde la base de datos</summary> 
        Public Property RegistroOriginal As Registro
#End Region

#Region "Constructores"
        ''' <summary>
        ''' These defaults are also what remains for any column that reads as DBNull in
        ''' FillRecordFromDataReader, and the code GetSiguienteCódigo works from when no row is
        ''' found.
        ''' </summary>
        Public Sub New()
            Me.Código = My.Resources.Vacio
            Me.Nombre = My.Resources.Vacio
            Me.DíasAGarantizar = 0
            Me.IncluirEnAplicaciones = False
        End Sub
#End Region

#Region "Funciones públicas"

        ''' <summary>Obtiene el siguiente código para el registro</summary> 
        Public Shared Function GetSiguienteCódigo() As String
            GetSiguienteCódigo = My.Resources.Vacio

            Dim Registro As New Registro
            Try
                ' Reads at most one row in the default ordering; if the table is empty, Código
                ' keeps the empty value set by the constructor, and that value is what gets passed
                ' to GetSiguienteFolio.
                Registro.FillRecord(New Parámetros With {.OrderBy = My.Resources.OrderByDefault, .NúmeroRegistros = 1})
                GetSiguienteCódigo = Registro.Código
                ' The next code is derived only from that single fetched code; errors from the
                ' read or from the folio helper reach the caller through the rethrows below.
                GetSiguienteCódigo = Core.Funciones.Folios.GetSiguienteFolio(GetSiguienteCódigo, True)
            Catch MySqlException As MySqlException
                Throw MySqlException
            Catch Exception As Exception
                Throw Exception
            End Try

            ' Any error is passed on to the caller. The result is always upper-cased.
            Return GetSiguienteCódigo.ToUpper
        End Function

        ''' <summary>
        ''' Assigns a brand-new Registro to the caller's variable instead of writing into an
        ''' existing object, so any object that variable referenced before is left untouched; the
        ''' copy's own RegistroOriginal stays Nothing.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Código = Código
                .Nombre = Nombre
                .DíasAGarantizar = DíasAGarantizar
                .IncluirEnAplicaciones = IncluirEnAplicaciones
            End With
        End Sub
        ''' <summary>Inicializa el registro original</summary> 
        Public Sub InicializaRegistro()
            ' Passing the RegistroOriginal property ByRef makes Visual Basic write the new clone
            ' back into the property after Clonar returns, so the snapshot does not change with
            ' later edits to this object.
            Clonar(Me.RegistroOriginal)
        End Sub
        ''' <summary> Obtiene las columnas para el grid de la ventana Buscar Registro </summary> 
        ''' <param name="CarpetaRegEdit">Carpeta en el registro de Windows donde se guarda el tamaño de las columnas</param> 
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
            ' Three columns for code, name and days; the inclusion flag has no column. The days
            ' column is right-aligned and uses the whole-number format resource.
            GetColumnasForFindRecord = New List(Of Columna) From {
                New Columna With {.Texto = My.Resources.Código, .Campo = My.Resources.iclf_cod, .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Vacio},
                New Columna With {.Texto = My.Resources.Nombre, .Campo = My.Resources.iclf_nom, .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = My.Resources.Vacio},
                New Columna With {.Texto = My.Resources.DíasAGarantizar, .Campo = My.Resources.iclf_dia_gar, .Alineación = Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = My.Resources.FormatoEnteroSinDecimales}
            }
        End Function
        ''' <summary> Agrega los parámetros </summary> 
        ''' <param name="Sufijo">Sufijo que se agrega al nombre de cada parámetro</param> 
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            ' Binds all four fields under the resource parameter names plus Sufijo; the suffix
            ' lets two objects be bound into one command without name clashes, as UpdateRecord
            ' does with the snapshot.
            With Objeto
                MySqlComando.Parameters.AddWithValue(My.Resources.Prm_P_iclf_cod & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(My.Resources.Prm_P_iclf_nom & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue(My.Resources.Prm_P_iclf_dia_gar & Sufijo, .DíasAGarantizar)
                MySqlComando.Parameters.AddWithValue(My.Resources.Prm_P_iclf_app_inc & Sufijo, .IncluirEnAplicaciones)
            End With
        End Sub
        ''' <summary> Obtiene la sentencia SQL Select de la estructura </summary> 
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Parámetros = Nothing) As String
            ' Places the caller's field list between the SELECT and FROM resources, then hands the
            ' text and the optional parameters to the shared helper for MySQL.
            Return Funciones.GetSentenciaSelect(My.Resources.SELECT_ & ListaCampos & My.Resources.FROM_Invclf, Parámetros, Enumeraciones.ServidoresEnum.MySql, True)
        End Function
        ''' <summary> Obtiene la sentencia SQL Select de la estructura para la Busqueda del registro </summary> 
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As Parámetros = Nothing) As String
            ' Same construction as GetSentenciaSelect, but the default field list is the aliased
            ' find-record list.
            Return Funciones.GetSentenciaSelect(My.Resources.SELECT_ & ListaCamposForFindRecord & My.Resources.FROM_Invclf, Parámetros, Enumeraciones.ServidoresEnum.MySql, True)
        End Function
        ''' <summary> Obtiene la sentencia SQL Select de la estructura para los reportes </summary> 
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String
            ' Unlike the other two builders, the whole statement head comes from one resource, so
            ' callers cannot choose the field list.
            Return Funciones.GetSentenciaSelect(My.Resources.ListaCamposForReportsCompleta, Parámetros, Enumeraciones.ServidoresEnum.MySql, True)
        End Function
        ''' <summary> Obtiene la sentencia SQL Insert de la clase </summary> 
        Public Shared Function GetSentenciaInsert() As String
            Return My.Resources.Insert_Invclf
        End Function
        ''' <summary> Obtiene la sentencia SQL Delete de la clase </summary> 
        Public Shared Function GetSentenciaDelete() As String
            Return My.Resources.Delete_Invclf
        End Function
        ''' <summary> Obtiene la sentencia SQL Update con los campos modificados </summary> 
        Public Function GetSentenciaUpdate() As String
            ' Returns the empty resource when nothing changed, which UpdateRecord treats as no
            ' work; RegistroOriginal must already be set, otherwise the comparison throws a
            ' NullReferenceException.
            GetSentenciaUpdate = My.Resources.Vacio
            If Me.Código = RegistroOriginal.Código AndAlso
                Me.Nombre = RegistroOriginal.Nombre AndAlso
                Me.DíasAGarantizar = RegistroOriginal.DíasAGarantizar AndAlso
                Me.IncluirEnAplicaciones = RegistroOriginal.IncluirEnAplicaciones Then
            Else
                GetSentenciaUpdate = My.Resources.Update_Invclf
                ' Only changed fields contribute a SET fragment. Example: if only Nombre and
                ' DíasAGarantizar differ from the snapshot, the text is Update_Invclf followed by
                ' iclf_nom_Set and iclf_dia_gar_Set.
                If Me.Código <> RegistroOriginal.Código Then GetSentenciaUpdate = GetSentenciaUpdate & My.Resources.iclf_cod_Set
                If Me.Nombre <> RegistroOriginal.Nombre Then GetSentenciaUpdate = GetSentenciaUpdate & My.Resources.iclf_nom_Set
                If Me.DíasAGarantizar <> RegistroOriginal.DíasAGarantizar Then GetSentenciaUpdate = GetSentenciaUpdate & My.Resources.iclf_dia_gar_Set
                If Me.IncluirEnAplicaciones <> RegistroOriginal.IncluirEnAplicaciones Then GetSentenciaUpdate = GetSentenciaUpdate & My.Resources.iclf_app_inc_Set
                ' Drops the last character of the assembled text; at least one fragment has been
                ' appended here, since this branch runs only when some field differs.
                GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)
                ' The WHERE fragment is appended after the trim, so none of its characters are
                ' cut.
                GetSentenciaUpdate = GetSentenciaUpdate & My.Resources.Where_iclf_cod_Equal_prm_P_iclf_cod
            End If
        End Function
        ''' <summary> Obtiene el resultado de una sentencia SQL Select donde la llave primaria sea igual a los parámetros proporcionados y si se encuentra
        ''' el registro en la base de datos, lo carga en este objeto 
        ''' </summary> 
        Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(My.Resources.BuscandoRegistro)

            FillRecord = 0
            ' The field list comes from a resource here, not from Estructura.ListaCampos, so
            ' GetSentenciaSelect's default is not used.
            Dim MySqlSentencia As String = GetSentenciaSelect(My.Resources.ListaCampos, Parámetros)
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión)

            Dim MySqlDataReader As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Each row overwrites this object's fields and refreshes the snapshot, so with
                ' several matches the object ends up holding the last row while the return value
                ' counts all of them; with no match the fields stay as they were and 0 is
                ' returned.
                Do While MySqlDataReader.Read
                    FillRecordFromDataReader(MySqlDataReader)
                    InicializaRegistro()
                    FillRecord += 1
                Loop
            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw MySqlException
            Catch Exception As Exception
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw Exception
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Vacio)
        End Function
        ''' <summary> Rellena la estructura desde el Data Reader </summary> 
        ''' <param name="DataReader">Data Reader de donde toma los valores para rellenar la estructura</param> 
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            ' A DBNull column leaves the property at its current value instead of clearing it.
            ' CUShort throws an OverflowException for a days value below 0 or above 65535.
            If Not IsDBNull(DataReader.Item(My.Resources.iclf_cod)) Then Me.Código = CStr(DataReader.Item(My.Resources.iclf_cod))
            If Not IsDBNull(DataReader.Item(My.Resources.iclf_nom)) Then Me.Nombre = CStr(DataReader.Item(My.Resources.iclf_nom))
            If Not IsDBNull(DataReader.Item(My.Resources.iclf_dia_gar)) Then Me.DíasAGarantizar = CUShort(DataReader.Item(My.Resources.iclf_dia_gar))
            If Not IsDBNull(DataReader.Item(My.Resources.iclf_app_inc)) Then Me.IncluirEnAplicaciones = CBool(DataReader.Item(My.Resources.iclf_app_inc))
        End Sub
        ''' <summary> Agrega este objeto como un nuevo registro en la base de datos </summary> 
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(My.Resources.Insertando)

            AddRecord = 0
            Dim MySqlSentencia As String = My.Resources.Vacio
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)

            Try
                MySqlConexión.Open()
                ' The transaction starts only after the connection opens; a failure before this
                ' point leaves it Nothing, which the catch blocks check before rolling back.
                MySqlTransacción = MySqlConexión.BeginTransaction
                MySqlSentencia = GetSentenciaInsert()
                ' An empty insert resource counts as nothing to do: the transaction is rolled back
                ' and 0 is returned.
                If MySqlSentencia <> My.Resources.Vacio Then
                    MySqlComando.CommandText = MySqlSentencia
                    MySqlComando.Parameters.Clear()
                    '-----------------------------------------------------------------------------------
                    ' Insert
                    '-----------------------------------------------------------------------------------
                    AddParámetros(MySqlComando, Me, My.Resources.Vacio)
                    ' The return value is the affected-row count reported by ExecuteNonQuery.
                    AddRecord = MySqlComando.ExecuteNonQuery()
                    '-----------------------------------------------------------------------------------
                    ' Confirmar la transacción
                    '-----------------------------------------------------------------------------------
                    MySqlTransacción.Commit()
                    ' Refreshing the snapshot after commit makes the inserted values the baseline
                    ' for the next GetSentenciaUpdate.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySqlException As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw MySqlException
            Catch Exception As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw Exception
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            ' Reached only when no exception escaped; on failure the error message is the last
            ' status raised.
            RaiseEvent EstatusChanged(My.Resources.Vacio)
        End Function
        ''' <summary> Actualiza un registro en la base de datos  </summary> 
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(My.Resources.Actualizando)

            UpdateRecord = 0
            Dim MySqlSentencia As String = My.Resources.Vacio
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)

            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                ' When nothing differs from the snapshot the statement is empty, so the
                ' transaction is rolled back and 0 is returned without executing anything.
                MySqlSentencia = GetSentenciaUpdate()
                If MySqlSentencia <> My.Resources.Vacio Then
                    MySqlComando.CommandText = MySqlSentencia
                    MySqlComando.Parameters.Clear()
                    '-----------------------------------------------------------------------------------
                    ' Update
                    '-----------------------------------------------------------------------------------
                    AddParámetros(MySqlComando, RegistroOriginal, My.Resources.prm_Suffix)
                    ' The snapshot is bound just above under the prm_Suffix names and the current
                    ' values here without a suffix, so the statement can refer to both old and new
                    ' values, for example when Código itself was changed.
                    AddParámetros(MySqlComando, Me, My.Resources.Vacio)
                    UpdateRecord = MySqlComando.ExecuteNonQuery()
                    '-----------------------------------------------------------------------------------
                    ' Confirmar la transacción
                    '-----------------------------------------------------------------------------------
                    MySqlTransacción.Commit()
                    ' After commit the snapshot matches the saved values, so a second UpdateRecord
                    ' with no further edits returns 0.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch MySqlException As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw MySqlException
            Catch Exception As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                Throw Exception
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Vacio)
        End Function
        ''' <summary> Elimina un registro de la base de datos </summary> 
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(My.Resources.Eliminando)

            DeleteRecord = 0
            ' With an empty delete resource no connection is opened and 0 is returned, though both
            ' status messages are still raised.
            Dim MySqlSentencia As String = GetSentenciaDelete()
            If MySqlSentencia <> My.Resources.Vacio Then
                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
                ' All four current fields are bound; if Código was edited after loading, the
                ' edited value, not the snapshot's, is the one bound.
                MySqlComando.Parameters.Clear()
                '-------------------------------------------------------------------------------------------
                'Parámetros del Where
                '-------------------------------------------------------------------------------------------
                AddParámetros(MySqlComando, Me, My.Resources.Vacio)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    ' Returns the number of deleted rows; 0 means no row matched the bound values.
                    DeleteRecord = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Catch MySqlException As MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                    Throw MySqlException
                Catch Exception As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.ErrorAlConectar)
                    Throw Exception
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If
            RaiseEvent EstatusChanged(My.Resources.Vacio)
        End Function
#End Region

    End Class
End Namespace
