' Maps one message row (code, name and content) between MySQL and memory, and tracks edits against
' a snapshot. FillRecord or FillRecordFromDataReader loads the values, and InicializaRegistro then
' copies them into RegistroOriginal. GetSentenciaUpdate compares the current values with that
' snapshot to build an UPDATE that names only the changed columns. UpdateRecord runs that UPDATE
' in a transaction and falls back to INSERT when no row matched. AddParámetros binds values for
' both statements, and a name suffix keeps the snapshot's values for the WHERE apart from the new
' ones.
Namespace Database.Módulos.Comunes.Mensajes
Partial Public Class Registro
    Inherits Estructura
    ''' <summary>
    ''' Raised with Conectando or Actualizando when a database call starts, with Error just before
    ''' an exception is rethrown, and with Listo only after success, so a failed call never reports
    ''' Listo.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Snapshot of the last loaded or saved values. GetSentenciaUpdate and UpdateRecord read it
    ''' without a null check, so it must be set through InicializaRegistro before either is called.
    ''' </summary>
    Private _RegistroOriginal As Registro

    Public Property RegistroOriginal As Registro
        Get
            Return _RegistroOriginal
        End Get
        Set(value As Registro)
            _RegistroOriginal = value
        End Set
    End Property

    ''' <summary>
    ''' New records start with code 0 and empty name and content, and these values stay in place for
    ''' any column that later reads as NULL.
    ''' </summary>
    Public Sub New()
        Código = 0
        Nombre = ""
        Contenido = ""
    End Sub
    ''' <summary>
    ''' Because Destino is ByRef, the caller's variable is replaced by a new Registro rather than
    ''' having its fields overwritten, so a snapshot held elsewhere is left untouched. Only the
    ''' three data fields are copied.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro

        With Destino
            .Código = Código
            .Nombre = Nombre
            .Contenido = Contenido
        End With
    End Sub
    ''' <summary>
    ''' Resets the change baseline: after this call GetSentenciaUpdate returns the empty constant
    ''' until a field is edited.
    ''' </summary>
    Public Sub InicializaRegistro()
        Clonar(RegistroOriginal)
    End Sub

    ''' <summary>
    ''' Describes the three columns of a record search: the code right-aligned as a number, and the
    ''' name and content left-aligned as text.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
        Return New List(Of Core.Database.Bases.Columna) From {
            New Core.Database.Bases.Columna With {.Texto = "Código", .Campo = "men_cod", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = Core.Database.Enumeraciones.FormatoColumnaEnum.Numero},
            New Core.Database.Bases.Columna With {.Texto = "Nombre", .Campo = "men_nom", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Core.Database.Enumeraciones.FormatoColumnaEnum.Texto},
            New Core.Database.Bases.Columna With {.Texto = "Contenido", .Campo = "men_con", .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Core.Database.Enumeraciones.FormatoColumnaEnum.Texto}
        }
    End Function
    ''' <summary>
    ''' Sufijo is appended to every parameter name so two sets of the same three parameters can live
    ''' in one command. UpdateRecord binds the snapshot with the WHERE suffix and the current values
    ''' with no suffix.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional Sufijo As String = "")
        With Objeto
            MySqlComando.Parameters.AddWithValue(Campos.CódigoParámetroSalvar & Sufijo, .Código)
            MySqlComando.Parameters.AddWithValue(Campos.NombreParámetroSalvar & Sufijo, .Nombre)
            MySqlComando.Parameters.AddWithValue(Campos.ContenidoParámetroSalvar & Sufijo, .Contenido)
        End With
    End Sub

    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "men_cod,men_nom,men_con", Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
        Return Core.Database.Funciones.GetSentenciaSelect(ZenriTor.Core.Database.Sentencias.SELECT & ListaCampos & ZenriTor.Core.Database.Sentencias.FROM & TableName, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.Principal, True)
    End Function
    ''' <summary>
    ''' The default list aliases each column to the same display names used as headers in
    ''' GetColumnasForFindRecord.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "men_cod AS Código,men_nom AS Nombre,men_con AS Contenido", Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
        Return Core.Database.Funciones.GetSentenciaSelect(ZenriTor.Core.Database.Sentencias.SELECT & ListaCamposForFindRecord & ZenriTor.Core.Database.Sentencias.FROM & TableName, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.Principal, True)
    End Function
    Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
        Return Core.Database.Funciones.GetSentenciaSelect(ZenriTor.Core.Database.Sentencias.SELECT & Campos.ListaCamposForReports & ZenriTor.Core.Database.Sentencias.FROM & TableName, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.Principal, True)
    End Function
    ''' <summary>
    ''' Uses only the unsuffixed parameters, so it relies on the current values already bound by
    ''' AddParámetros.
    ''' </summary>
    Public Shared Function GetSentenciaInsert() As String
        Return ZenriTor.Core.Database.Sentencias.INSERT_INTO & TableName & Campos.GetListaCamposForInsert & ZenriTor.Core.Database.Sentencias.VALUES & Campos.ValorParámetrosSalvar & ";"
    End Function
    Public Function GetSentenciaUpdate() As String
        Dim SentenciaUpdate As String = ZenriTor.Core.Database.Constantes.SinTextoCadenaVacía

        ' If nothing changed, the empty constant is returned, and UpdateRecord treats that as the
        ' signal to roll back without touching the table.
        If Código <> RegistroOriginal.Código OrElse
            Me.Nombre <> RegistroOriginal.Nombre OrElse
            Me.Contenido <> RegistroOriginal.Contenido Then
            SentenciaUpdate = ZenriTor.Core.Database.Sentencias.UPDATE & TableName & ZenriTor.Core.Database.Sentencias.SET

            ' Each changed field appends "column = parameter," to the SET list.
            If Código <> RegistroOriginal.Código Then SentenciaUpdate &= (Campos.Código & " = " & Campos.CódigoParámetroSalvar & ",")
            If Me.Nombre <> RegistroOriginal.Nombre Then SentenciaUpdate &= (Campos.Nombre & " = " & Campos.NombreParámetroSalvar & ",")
            If Me.Contenido <> RegistroOriginal.Contenido Then SentenciaUpdate &= (Campos.Contenido & " = " & Campos.ContenidoParámetroSalvar & ",")

            ' Always removes a comma, because the outer condition guarantees at least one
            ' assignment was appended. For example, if only Nombre changed, the list holds one
            ' assignment, and trimming leaves it ending at its parameter before WHERE is added.
            SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)
            ' The WHERE matches against the suffixed parameter, which UpdateRecord binds to the
            ' snapshot's code, so a record whose code was edited is still found under its old
            ' code.
            SentenciaUpdate &= ZenriTor.Core.Database.Sentencias.WHERE & Campos.Código & " = " & Campos.CódigoParámetroSalvar & ZenriTor.Core.Database.Constantes.SufijoParámetrosWhere & ";"
        End If

        Return SentenciaUpdate
    End Function
    '**************************************************************************************************
    '*Descripción:Función que llena el registro con el resultado de la sentencia Select, dependiendo del filtro
    '**************************************************************************************************
    Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(Estatus.Conectando)

        Dim RecordsAffected As Integer = 0
        Dim Sentencia As String = GetSentenciaSelect(ZenriTor.Core.Database.Registros.Todos, Parámetros)
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
        Dim MySqlLectorDatos As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()
            MySqlLectorDatos = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            ' Each row overwrites this same instance and resets its snapshot. With several matches
            ' the record ends holding the last row while the count includes all of them. With no
            ' rows nothing changes and 0 is returned.
            While MySqlLectorDatos.Read
                FillRecordFromDataReader(MySqlLectorDatos)
                InicializaRegistro()
                RecordsAffected += 1
            End While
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
    Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
        ' A NULL column is skipped, leaving the value the field already had, such as a constructor
        ' default or a previous row's data.
        If Not IsDBNull(DataReader(Campos.Código)) Then Me.Código = DataReader(Campos.Código)
        If Not IsDBNull(DataReader(Campos.Nombre)) Then Me.Nombre = DataReader(Campos.Nombre)
        If Not IsDBNull(DataReader(Campos.Contenido)) Then Me.Contenido = DataReader(Campos.Contenido)
    End Sub
    '**************************************************************************************************
    '*Descripción:Función que actualiza el registro en la base de datos, o lo inserta si no existe
    '**************************************************************************************************
    Public Function UpdateRecord() As Integer
        RaiseEvent EstatusChanged(Estatus.Actualizando)

        Dim RecordsAffected As Integer = 0
        Dim Sentencia As String = ZenriTor.Core.Database.Constantes.SinTextoCadenaVacía
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransición As MySql.Data.MySqlClient.MySqlTransaction = Nothing
        Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransición)

        Try
            MySqlConexión.Open()
            MySqlTransición = MySqlConexión.BeginTransaction

            Sentencia = GetSentenciaUpdate()

            If Sentencia <> ZenriTor.Core.Database.Constantes.SinTextoCadenaVacía Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                'Para caso del objeto original se usa sufijo para asignar parámetros que sirven en la consulta del WHERE al actualizar el registro
                AddParámetros(MySqlComando, RegistroOriginal, ZenriTor.Core.Database.Constantes.SufijoParámetrosWhere)
                ' The current values, bound without a suffix, feed the SET list and, if needed,
                ' the INSERT.
                AddParámetros(MySqlComando, Me)

                RecordsAffected = MySqlComando.ExecuteNonQuery()

                ' Zero rows updated is taken to mean no row carries the snapshot's code, so the
                ' same bound parameters are reused to insert the current values.
                If RecordsAffected = 0 Then
                    Sentencia = GetSentenciaInsert()

                    MySqlComando.CommandText = Sentencia

                    RecordsAffected = MySqlComando.ExecuteNonQuery()
                End If

                MySqlTransición.Commit()

                ' The snapshot is retaken only after a successful commit, so a failed save keeps
                ' the old baseline and the same changes are detected on the next try.
                InicializaRegistro()
            Else
                MySqlTransición.Rollback()
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' A failure before BeginTransaction leaves the transaction Nothing, which is why it is
            ' checked before rolling back.
            If Not MySqlTransición Is Nothing Then MySqlTransición.Rollback()

            RaiseEvent EstatusChanged(Estatus.Error)

            Throw ex
        Catch ex As Exception
            If Not MySqlTransición Is Nothing Then MySqlTransición.Rollback()

            RaiseEvent EstatusChanged(Estatus.Error)

            Throw ex
        Finally
            If (Not MySqlComando Is Nothing) Then MySqlComando.Dispose()
            If (Not MySqlTransición Is Nothing) Then MySqlTransición.Dispose()
            If (Not MySqlConexión Is Nothing) Then MySqlConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(Estatus.Listo)

        Return RecordsAffected
    End Function
End Class
End Namespace
