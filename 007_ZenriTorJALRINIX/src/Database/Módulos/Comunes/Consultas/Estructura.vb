' Maps rows of the consultas table onto a record object and runs MySQL select, insert, update and
' delete commands for it. Estructura holds the column-list constants and the field properties.
' Registro adds a snapshot, RegistroOriginal, which is retaken after successful reads and writes;
' update statements are built by comparing against it, so they touch only changed fields. The
' stored query text, Consulta, is kept apart: the short lists omit it, GetSentenciaUpdate ignores
' it, and UpdateConsulta saves it on its own path. Each database method opens its own connection,
' reports progress through EstatusChanged, and rethrows the failures it catches after raising an
' error status.
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Comunes.Consultas
''' <summary>
''' Column lists come in pairs. Each Small variant is the same list without con_con, the column that
''' holds the query text.
''' </summary>
Public Class Estructura
    Public Const TableName As String = "consultas"

    ''' <summary>
    ''' Comma-separated, in the same order as the properties below. The SELECT builders place one of
    ''' these between SentSelect and SentFrom.
    ''' </summary>
    Public Const ListaCampos As String = "con_cod,con_mod,con_tip,con_nom,con_des,con_use_pag,con_con"
    Public Const ListaCamposSmall As String = "con_cod,con_mod,con_tip,con_nom,con_des,con_use_pag"

    ''' <summary>
    ''' FindRecord lists rename each column to a display label, so con_cod comes back as Código.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "con_cod AS Código,con_mod AS Módulo,con_tip AS Tipo,con_nom AS Nombre,con_des AS Descripción,con_use_pag AS UsarPaginación,con_con AS Consulta"
    Public Const ListaCamposForFindRecordSmall As String = "con_cod AS Código,con_mod AS Módulo,con_tip AS Tipo,con_nom AS Nombre,con_des AS Descripción,con_use_pag AS UsarPaginación"

    ''' <summary>
    ''' Reports lists prefix the labels with Consulta_, so con_nom comes back as Consulta_Nombre.
    ''' </summary>
    Public Const ListaCamposForReports As String = "con_cod AS Consulta_Código,con_mod AS Consulta_Módulo,con_tip AS Consulta_Tipo,con_nom AS Consulta_Nombre,con_des AS Consulta_Descripción,con_use_pag AS Consulta_UsarPaginación,con_con AS Consulta_Consulta"
    Public Const ListaCamposForReportsSmall As String = "con_cod AS Consulta_Código,con_mod AS Consulta_Módulo,con_tip AS Consulta_Tipo,con_nom AS Consulta_Nombre,con_des AS Consulta_Descripción,con_use_pag AS Consulta_UsarPaginación"

    ''' <summary>
    ''' [Alias] is kept verbatim as a token. If it is replaced by an alias such as c, these give
    ''' c.con_cod, and the labelled forms below give labels such as c_Código.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].con_cod,[Alias].con_mod,[Alias].con_tip,[Alias].con_nom,[Alias].con_des,[Alias].con_use_pag,[Alias].con_con"
    Public Const ListaCamposWithAliasSmall As String = "[Alias].con_cod,[Alias].con_mod,[Alias].con_tip,[Alias].con_nom,[Alias].con_des,[Alias].con_use_pag"

    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].con_cod AS [Alias]_Código,[Alias].con_mod AS [Alias]_Módulo,[Alias].con_tip AS [Alias]_Tipo,[Alias].con_nom AS [Alias]_Nombre,[Alias].con_des AS [Alias]_Descripción,[Alias].con_use_pag AS [Alias]_UsarPaginación,[Alias].con_con AS [Alias]_Consulta"
    Public Const ListaCamposForFindRecordWithAliasSmall As String = "[Alias].con_cod AS [Alias]_Código,[Alias].con_mod AS [Alias]_Módulo,[Alias].con_tip AS [Alias]_Tipo,[Alias].con_nom AS [Alias]_Nombre,[Alias].con_des AS [Alias]_Descripción,[Alias].con_use_pag AS [Alias]_UsarPaginación"

    Public Const ListaCamposForReportsWithAlias As String = "[Alias].con_cod AS [Alias]_Consulta_Código,[Alias].con_mod AS [Alias]_Consulta_Módulo,[Alias].con_tip AS [Alias]_Consulta_Tipo,[Alias].con_nom AS [Alias]_Consulta_Nombre,[Alias].con_des AS [Alias]_Consulta_Descripción,[Alias].con_use_pag AS [Alias]_Consulta_UsarPaginación,[Alias].con_con AS [Alias]_Consulta_Consulta"
    Public Const ListaCamposForReportsWithAliasSmall As String = "[Alias].con_cod AS [Alias]_Consulta_Código,[Alias].con_mod AS [Alias]_Consulta_Módulo,[Alias].con_tip AS [Alias]_Consulta_Tipo,[Alias].con_nom AS [Alias]_Consulta_Nombre,[Alias].con_des AS [Alias]_Consulta_Descripción,[Alias].con_use_pag AS [Alias]_Consulta_UsarPaginación"

    ''' <summary>
    ''' Properties follow the columns in list order, from Código for con_cod to Consulta for
    ''' con_con.
    ''' </summary>
    Public Property Código As Integer
    Public Property Módulo As String
    Public Property Tipo As Short
    Public Property Nombre As String
    Public Property Descripción As String
    Public Property UsarPaginación As Boolean
    Public Property Consulta As String
End Class
Partial Public Class Registro
    Inherits Estructura

    ''' <summary>
    ''' Raised with a status text before each database operation, with ErrorLeyendo on any caught
    ''' failure, and with Nulo after success. When a failure propagates, the closing Nulo is never
    ''' raised.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

    ''' <summary>
    ''' Snapshot of the values last read or written. It stays Nothing until InicializaRegistro runs,
    ''' so GetSentenciaUpdate and the update methods need a prior FillRecord, AddRecord or
    ''' InicializaRegistro call.
    ''' </summary>
    Public Property RegistroOriginal As Registro

    Public Sub New()
        Código = 0
        Módulo = Nulo
        Tipo = 0
        Nombre = Nulo
        Descripción = Nulo
        ' Unlike the other fields, a new record defaults to using pagination.
        UsarPaginación = True
        Consulta = Nulo
    End Sub
    ''' <summary>
    ''' Destino is ByRef because a fresh Registro replaces whatever it referenced. The caller's
    ''' variable ends up pointing at an independent copy, so later edits to this instance do not
    ''' reach it. RegistroOriginal and event handlers are not copied.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro

        With Destino
            .Código = Código
            .Módulo = Módulo
            .Tipo = Tipo
            .Nombre = Nombre
            .Descripción = Descripción
            .UsarPaginación = UsarPaginación
            .Consulta = Consulta
        End With
    End Sub
    Public Sub InicializaRegistro()
        ' Passing the property ByRef makes Visual Basic write the new copy back into
        ' RegistroOriginal, replacing the old snapshot with the current values.
        Clonar(RegistroOriginal)
    End Sub

    ''' <summary>
    ''' Builds the six grid columns for the find view, matching ListaCamposForFindRecordSmall, so
    ''' the query text is not shown. Code and type are right-aligned with FormatoNumérico; the other
    ''' fields are left-aligned.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
        Return New List(Of ZenriTor.Core.Database.Bases.Columna) From {
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = Registro.CapCódigo, .Campo = Registro.ColCódigo, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = Registro.FormatoNumérico},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = Registro.CapMódulo, .Campo = Registro.ColMódulo, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Registro.FormatoNulo},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = Registro.CapTipo, .Campo = Registro.ColTipo, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = Registro.FormatoNumérico},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = Registro.CapNombre, .Campo = Registro.ColNombre, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Registro.FormatoNulo},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = Registro.CapDescripción, .Campo = Registro.ColDescripción, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Registro.FormatoNulo},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = Registro.CapUsarPaginación, .Campo = Registro.ColUsarPaginación, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Registro.FormatoNulo}
        }
    End Function

    ''' <summary>
    ''' Adds one parameter per field, all seven every time, whether or not the statement uses them.
    ''' Sufijo is appended to each name so one command can carry two records' values, as
    ''' UpdateRecord does with RegistroOriginal.
    ''' </summary>
    Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
        With Objeto
            MySqlComando.Parameters.AddWithValue(ParCódigo & Sufijo, .Código)
            MySqlComando.Parameters.AddWithValue(ParMódulo & Sufijo, .Módulo)
            MySqlComando.Parameters.AddWithValue(ParTipo & Sufijo, .Tipo)
            MySqlComando.Parameters.AddWithValue(ParNombre & Sufijo, .Nombre)
            MySqlComando.Parameters.AddWithValue(ParDescripción & Sufijo, .Descripción)
            MySqlComando.Parameters.AddWithValue(ParUsarPaginación & Sufijo, .UsarPaginación)
            MySqlComando.Parameters.AddWithValue(ParConsulta & Sufijo, .Consulta)
        End With
    End Sub
    ''' <summary>
    ''' The ListaCampos parameter shadows the constant of the same name and takes it as its default.
    ''' When FullRecord is False the argument is discarded in favour of ListaCamposSmall, so a
    ''' custom list passed with FullRecord False is ignored.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(FullRecord As Boolean, Optional ListaCampos As String = ListaCampos, Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        If FullRecord = False Then
            ListaCampos = ListaCamposSmall
        End If
        ' Parámetros may be Nothing. The shared builder receives the SentSelect…SentFrom text, the
        ' parameters and the MySql server kind, and returns the final statement.
        GetSentenciaSelect = ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentSelect & ListaCampos & SentFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function
    ''' <summary>
    ''' Same shape as GetSentenciaSelect, but the labelled list is fixed and cannot be overridden by
    ''' the caller.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(FullRecord As Boolean, Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Dim CampoLista As String = ListaCamposForFindRecord

        If FullRecord = False Then
            CampoLista = ListaCamposForFindRecordSmall
        End If
        GetSentenciaSelectForFindRecord = ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentSelect & CampoLista & SentFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function
    Public Shared Function GetSentenciaSelectForReports(FullRecord As Boolean, Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Dim CampoLista As String = ListaCamposForReports

        If FullRecord = False Then
            CampoLista = ListaCamposForReportsSmall
        End If
        GetSentenciaSelectForReports = ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SentSelect & CampoLista & SentFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function
    Public Shared Function GetSentenciaInsert() As String
        ' Every occurrence of the ParCódigo text inside the full column list is replaced with Nulo
        ' before SentInsert and SentValues wrap it. Because the full list is used, con_con is
        ' always part of the insert.
        Return SentInsert & Registro.ListaCampos.Replace(ParCódigo, Nulo) & SentValues
    End Function
    Public Shared Function GetSentenciaDelete() As String
        Return SentDelete
    End Function
    Public Function GetSentenciaUpdate() As String
        ' Starts at Nulo, which the callers treat as nothing to write: UpdateRecord then rolls
        ' back without executing anything.
        GetSentenciaUpdate = Nulo

        ' Consulta is left out of this comparison. A change only to the query text yields Nulo
        ' here and is written by UpdateConsulta. Every comparison reads RegistroOriginal, so it
        ' must already be set.
        If (Código <> RegistroOriginal.Código) OrElse
           (Módulo <> RegistroOriginal.Módulo) OrElse
           (Tipo <> RegistroOriginal.Tipo) OrElse
           (Nombre <> RegistroOriginal.Nombre) OrElse
           (Descripción <> RegistroOriginal.Descripción) OrElse
           (UsarPaginación <> RegistroOriginal.UsarPaginación) Then
            ' Only changed fields are appended, in column order. Example: if just Tipo and Nombre
            ' differ, the text is SentUpdate, SentParTipo and SentParNombre, then trimmed and
            ' closed with SentWhereCódigo.
            GetSentenciaUpdate = SentUpdate
            If Código <> RegistroOriginal.Código Then
                GetSentenciaUpdate &= SentParCódigo
            End If
            If Módulo <> RegistroOriginal.Módulo Then
                GetSentenciaUpdate &= SentParMódulo
            End If
            If Tipo <> RegistroOriginal.Tipo Then
                GetSentenciaUpdate &= SentParTipo
            End If
            If Nombre <> RegistroOriginal.Nombre Then
                GetSentenciaUpdate &= SentParNombre
            End If
            If Descripción <> RegistroOriginal.Descripción Then
                GetSentenciaUpdate &= SentParDescripción
            End If
            If UsarPaginación <> RegistroOriginal.UsarPaginación Then
                GetSentenciaUpdate &= SentParUsarPaginación
            End If
            ' Drops the final character of the last fragment appended, so each SentPar fragment
            ' must end with a one-character separator. At least one fragment was appended in this
            ' branch, so there is always a character to drop.
            GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)
            ' The WHERE fragment is added after the trim, so its own text is left intact.
            GetSentenciaUpdate &= SentWhereCódigo
        End If
    End Function
    Public Function GetSentenciaUpdateConsulta() As String
        GetSentenciaUpdateConsulta = Nulo

        ' Only the query text is compared with the snapshot. When they are equal, UpdateConsulta
        ' rolls back without writing.
        If Consulta <> RegistroOriginal.Consulta Then
            GetSentenciaUpdateConsulta = SentUpdateConsulta
        End If
    End Function
    ''' <summary>
    ''' Reads every row matched by Parámetros into this same instance. Each row overwrites the
    ''' fields and retakes the snapshot, so the last row wins, and the return value counts the rows
    ''' read. With no match, the fields keep their prior values and RegistroOriginal is left
    ''' untouched.
    ''' </summary>
    Public Function FillRecord(FullRecord As Boolean, Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(esLeyendo)

        FillRecord = CERO

        Dim Sentencia As String
        ' With FullRecord False, GetSentenciaSelect swaps in the short list, and Consulta keeps
        ' its current value through the catch in FillRecordFromDataReader.
        Sentencia = GetSentenciaSelect(FullRecord, ListaCampos, Parámetros)

        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
        ' The placeholder values come from the same Parámetros that shaped the statement text.
        ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)
        Dim MySqlDataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()
            ' CloseConnection ties the connection to the reader, so closing the reader in Finally
            ' also closes the connection.
            MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            While MySqlDataReader.Read()
                FillRecordFromDataReader(MySqlDataReader)
                ' The snapshot is retaken for each row, so after the loop GetSentenciaUpdate
                ' compares against the last row loaded.
                InicializaRegistro()
                FillRecord += UNO
            End While
        Catch MySqlExcepción As MySqlException
            RaiseEvent EstatusChanged(ErrorLeyendo)
            Throw MySqlExcepción
        Catch Excepción As Exception
            RaiseEvent EstatusChanged(ErrorLeyendo)
            Throw Excepción
        Finally
            ' The reader stays Nothing if Open or ExecuteReader threw, which is why it is checked
            ' before being closed.
            If MySqlDataReader IsNot Nothing Then
                MySqlDataReader.Close()
            End If
            If MySqlConexión IsNot Nothing Then
                MySqlConexión.Dispose()
            End If
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
        End Try

        RaiseEvent EstatusChanged(Nulo)
    End Function
    ''' <summary>
    ''' Copies each column by name. A DBNull value leaves the field as it was, so nulls in the row
    ''' do not clear earlier values or the constructor defaults.
    ''' </summary>
    Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
        If Not IsDBNull(DataReader.Item(ColCódigo)) Then
            Código = DataReader.Item(ColCódigo)
        End If
        If Not IsDBNull(DataReader.Item(ColMódulo)) Then
            Módulo = DataReader.Item(ColMódulo)
        End If
        If Not IsDBNull(DataReader.Item(ColTipo)) Then
            Tipo = DataReader.Item(ColTipo)
        End If
        If Not IsDBNull(DataReader.Item(ColNombre)) Then
            Nombre = DataReader.Item(ColNombre)
        End If
        If Not IsDBNull(DataReader.Item(ColDescripción)) Then
            Descripción = DataReader.Item(ColDescripción)
        End If
        If Not IsDBNull(DataReader.Item(ColUsarPaginación)) Then
            UsarPaginación = DataReader.Item(ColUsarPaginación)
        End If
        ' con_con is absent from the short lists, so reading it can throw here. The catch lets a
        ' short-list read finish with Consulta unchanged.
        Try
            If Not IsDBNull(DataReader.Item(ColConsulta)) Then
                Consulta = DataReader.Item(ColConsulta)
            End If
        Catch Ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Inserts the full record inside a transaction. Returns UNO after a commit, otherwise CERO or
    ''' an exception.
    ''' </summary>
    Public Function AddRecord() As Integer
        RaiseEvent EstatusChanged(esAgregando)

        AddRecord = CERO

        Dim Sentencia As String = Nulo

        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            Sentencia = GetSentenciaInsert()
            If Sentencia <> Nulo Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                ' Código takes the first column of the first row the statement returns, as
                ' ExecuteScalar gives it. The snapshot taken after the commit then includes that
                ' value.
                Código = MySqlComando.ExecuteScalar
                AddRecord = UNO

                MySqlTransacción.Commit()
                ' The snapshot is taken only after Commit, so a failed insert leaves
                ' RegistroOriginal as it was.
                Me.InicializaRegistro()
            Else
                ' Reached only if the insert text equals Nulo. The transaction is undone and CERO
                ' is returned.
                MySqlTransacción.Rollback()
            End If

        Catch MySqlExcepción As MySqlException
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Rollback()
            End If
            ' ErrorLeyendo is raised for write failures as well.
            RaiseEvent EstatusChanged(ErrorLeyendo)
            Throw MySqlExcepción

        Catch Excepción As Exception
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Rollback()
            End If
            RaiseEvent EstatusChanged(ErrorLeyendo)
            Throw Excepción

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

        RaiseEvent EstatusChanged(Nulo)
    End Function
    ''' <summary>
    ''' Writes the fields changed since the snapshot, except Consulta. Returns the affected row
    ''' count, or CERO when nothing changed.
    ''' </summary>
    Public Function UpdateRecord() As Integer
        RaiseEvent EstatusChanged(esActualizando)

        UpdateRecord = CERO

        Dim Sentencia As String = Nulo

        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            Sentencia = GetSentenciaUpdate()
            If Sentencia <> Nulo Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                ' The snapshot's values go in under names carrying the NúmeroOriginal suffix, and
                ' the edited values go in under the plain names. This lets the statement refer to
                ' old and new values separately, for instance when Código itself changes.
                AddParámetros(MySqlComando, RegistroOriginal, NúmeroOriginal)
                AddParámetros(MySqlComando, Me)
                UpdateRecord = MySqlComando.ExecuteNonQuery()

                MySqlTransacción.Commit()
                ' InicializaRegistro would copy the unsaved Consulta into the snapshot. Restoring
                ' the old value keeps a pending query-text edit visible to
                ' GetSentenciaUpdateConsulta.
                Dim ConsultaOriginal As String = RegistroOriginal.Consulta
                Me.InicializaRegistro()
                RegistroOriginal.Consulta = ConsultaOriginal
            Else
                MySqlTransacción.Rollback()
            End If

        Catch MySqlExcepción As MySqlException
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Rollback()
            End If
            RaiseEvent EstatusChanged(ErrorLeyendo)
            Throw MySqlExcepción

        Catch Excepción As Exception
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Rollback()
            End If
            RaiseEvent EstatusChanged(ErrorLeyendo)
            Throw Excepción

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

        RaiseEvent EstatusChanged(Nulo)
    End Function
    ''' <summary>
    ''' Writes only the query text, with all seven parameters bound from the current values. Returns
    ''' the affected row count, or CERO when the text is unchanged.
    ''' </summary>
    Public Function UpdateConsulta() As Integer
        RaiseEvent EstatusChanged(esActualizando)

        UpdateConsulta = CERO

        Dim Sentencia As String = Nulo

        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            Sentencia = GetSentenciaUpdateConsulta()
            If Sentencia <> Nulo Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                UpdateConsulta = MySqlComando.ExecuteNonQuery()

                MySqlTransacción.Commit()
                ' Only the query text is folded into the snapshot. Pending edits to the other
                ' fields therefore still show up in GetSentenciaUpdate.
                RegistroOriginal.Consulta = Consulta
            Else
                MySqlTransacción.Rollback()
            End If

        Catch MySqlExcepción As MySqlException
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Rollback()
            End If
            RaiseEvent EstatusChanged(ErrorLeyendo)
            Throw MySqlExcepción

        Catch Excepción As Exception
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Rollback()
            End If
            RaiseEvent EstatusChanged(ErrorLeyendo)
            Throw Excepción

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

        RaiseEvent EstatusChanged(Nulo)
    End Function
    ''' <summary>
    ''' Deletes using the current values bound as parameters. Afterwards the instance and its
    ''' snapshot keep their values. Parameters are bound before the Try, so a failure at that point
    ''' raises no error status.
    ''' </summary>
    Public Function DeleteRecord() As Integer
        RaiseEvent EstatusChanged(esBorrando)

        DeleteRecord = CERO

        Dim Sentencia As String = GetSentenciaDelete()
        If Sentencia <> Nulo Then
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            MySqlComando.Parameters.Clear()
            AddParámetros(MySqlComando, Me)

            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                DeleteRecord = MySqlComando.ExecuteNonQuery

                MySqlTransacción.Commit()

            Catch MySqlExcepción As MySqlException
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ErrorLeyendo)
                Throw MySqlExcepción

            Catch Excepción As Exception
                If MySqlTransacción IsNot Nothing Then
                    MySqlTransacción.Rollback()
                End If
                RaiseEvent EstatusChanged(ErrorLeyendo)
                Throw Excepción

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
        End If

        ' Reached on success, and also when GetSentenciaDelete returns Nulo; in that case nothing
        ' is executed and CERO is returned.
        RaiseEvent EstatusChanged(Nulo)
    End Function
End Class
End Namespace
