' Reads and writes a six-field settings record through MySQL, and loads, updates and deletes a
' list of Registro rows in the Pescadores namespace. Registro keeps a copy of itself in
' RegistroOriginal, which InicializaRegistro refreshes after each row is read and after each
' committed save. GetSentenciaUpdate compares the current fields with that copy and builds a
' statement from a.ag.pnf() plus one fragment per changed field. AddParámetros binds the old
' values under the a.ag.hlu() suffix and the new values with no suffix. Colección repeats the read
' loop for many rows and puts each batch of writes in one transaction. Each database method raises
' EstatusChanged with a start text, raises a.ag.hlq() before rethrowing an error, and raises
' String.Empty on success.
#Region " Imports "

#End Region

Namespace Database.Módulos.Cooperativas.Configuración.Parámetros

    ''' <summary>
    ''' Holds the six fields in their current state and keeps a detached copy in RegistroOriginal,
    ''' so it can tell which fields were edited since the last load or save.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

#Region " Declaraciones "

#Region " Eventos "

        ''' <summary>
        ''' Raised with a status text when an operation starts, with a.ag.hlq() on failure, and with
        ''' String.Empty once it completes.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

#End Region

#End Region

#Region " Propiedades "

        ''' <summary>
        ''' This is the baseline for change detection. It stays Nothing until InicializaRegistro
        ''' runs, and GetSentenciaUpdate, UpdateRecord and AddParámetros all read it, so it must be
        ''' set first.
        ''' </summary>
        Public Property RegistroOriginal As Registro

#End Region

#Region " Métodos "

#Region " Generales "


        ''' <summary>
        ''' Starts every field at StringNull(), so a field whose column is DBNull on load keeps a
        ''' defined value that the comparisons in GetSentenciaUpdate can use.
        ''' </summary>
        Public Sub New()
            ClasificaciónEnvíos = StringNull()
            ClasificaciónRecepciones = StringNull()
            ConfiguraciónEnvíos = StringNull()
            ConfiguraciónRecepciones = StringNull()
            ConfiguraciónSaldo = StringNull()
            ConfiguraciónCorte = StringNull()
        End Sub

        ''' <summary>
        ''' Because Destino is ByRef, the caller's variable gets a brand-new instance rather than
        ''' edits to the object it pointed to. That keeps the copy detached from later edits. Only
        ''' the six fields are copied, so the clone's own RegistroOriginal stays Nothing and it has
        ''' no event handlers.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino

                .ClasificaciónEnvíos = ClasificaciónEnvíos
                .ClasificaciónRecepciones = ClasificaciónRecepciones
                .ConfiguraciónEnvíos = ConfiguraciónEnvíos
                .ConfiguraciónRecepciones = ConfiguraciónRecepciones
                .ConfiguraciónSaldo = ConfiguraciónSaldo
                .ConfiguraciónCorte = ConfiguraciónCorte

            End With
        End Sub

        ''' <summary>
        ''' Sets RegistroOriginal to a fresh snapshot of the current fields. After this,
        ''' GetSentenciaUpdate returns StringNull() until a field changes.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub

#End Region

#Region " Métodos Estáticos "

#Region " Select * "

        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna)
        End Function

        ''' <summary>
        ''' Adds six parameters, each named by its a.ag fragment followed by Sufijo, so one object
        ''' can be bound twice into the same command under different suffixes.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, _
                                        ByVal Objeto As Registro, _
                                        Optional ByVal Sufijo As String = "")
            With Objeto
                ' This changes the passed object itself, not a copy. If the object is
                ' RegistroOriginal, its two classification fields become Nothing and stay that way
                ' after the call. The four configuration fields are bound unchanged.
                If .ClasificaciónEnvíos = StringNull() Then .ClasificaciónEnvíos = Nothing
                If .ClasificaciónRecepciones = StringNull() Then .ClasificaciónRecepciones = Nothing

                MySqlComando.Parameters.AddWithValue(a.ag.pmy() & Sufijo, .ClasificaciónEnvíos)
                MySqlComando.Parameters.AddWithValue(a.ag.pmz() & Sufijo, .ClasificaciónRecepciones)
                MySqlComando.Parameters.AddWithValue(a.ag.pna() & Sufijo, .ConfiguraciónEnvíos)
                MySqlComando.Parameters.AddWithValue(a.ag.pnb() & Sufijo, .ConfiguraciónRecepciones)
                MySqlComando.Parameters.AddWithValue(a.ag.pnc() & Sufijo, .ConfiguraciónSaldo)
                MySqlComando.Parameters.AddWithValue(a.ag.pnd() & Sufijo, .ConfiguraciónCorte)
            End With
        End Sub


        ''' <summary>
        ''' With no arguments it selects all six cocp_ columns. FillRecord passes a.ag.pnm() in
        ''' their place.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "cocp_clf_env,cocp_clf_rec,cocp_cfg_env,cocp_cfg_rec,cocp_cfg_sal,cocp_cfg_cor", _
                                                  Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            ' The field list is placed between a.ag.ota() and a.ag.pne(), so a custom ListaCampos must be a
            ' comma-separated column list like the default.
            GetSentenciaSelect = Core.Database.Funciones.GetSentenciaSelect(a.ag.ota() & ListaCampos & a.ag.pne(), _
                                                                            Parámetros, _
                                                                            Core.Database.Enumeraciones.ServidoresEnum.MySql, _
                                                                            True)
        End Function
#End Region

#Region " Update "

        ''' <summary>
        ''' Needs RegistroOriginal to be set, because the first comparison dereferences it. If
        ''' nothing changed, the result stays StringNull(), and callers check for that value to skip
        ''' the write.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            GetSentenciaUpdate = StringNull()
            If Not (ClasificaciónEnvíos = RegistroOriginal.ClasificaciónEnvíos AndAlso _
                    ClasificaciónRecepciones = RegistroOriginal.ClasificaciónRecepciones AndAlso _
                    ConfiguraciónEnvíos = RegistroOriginal.ConfiguraciónEnvíos AndAlso _
                    ConfiguraciónRecepciones = RegistroOriginal.ConfiguraciónRecepciones AndAlso _
                    ConfiguraciónSaldo = RegistroOriginal.ConfiguraciónSaldo AndAlso _
                    ConfiguraciónCorte = RegistroOriginal.ConfiguraciónCorte) Then
                ' For example, if only ConfiguraciónSaldo differs from the snapshot, the result is
                ' a.ag.pnf() & a.ag.pnk() with its final character removed. If every field
                ' differs, all six fragments are appended in declaration order.
                GetSentenciaUpdate = a.ag.pnf()
                If ClasificaciónEnvíos <> RegistroOriginal.ClasificaciónEnvíos Then GetSentenciaUpdate &= a.ag.png()
                If ClasificaciónRecepciones <> RegistroOriginal.ClasificaciónRecepciones Then GetSentenciaUpdate &= a.ag.pnh()
                If ConfiguraciónEnvíos <> RegistroOriginal.ConfiguraciónEnvíos Then GetSentenciaUpdate &= a.ag.pni()
                If ConfiguraciónRecepciones <> RegistroOriginal.ConfiguraciónRecepciones Then GetSentenciaUpdate &= a.ag.pnj()
                If ConfiguraciónSaldo <> RegistroOriginal.ConfiguraciónSaldo Then GetSentenciaUpdate &= a.ag.pnk()
                If ConfiguraciónCorte <> RegistroOriginal.ConfiguraciónCorte Then GetSentenciaUpdate &= a.ag.pnl()

                ' Drops the last character, so every fragment from a.ag.png() to a.ag.pnl() must end in
                ' exactly one separator character. This branch runs only when some field differs,
                ' so at least one fragment is always appended before the trim.
                GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)
            End If
        End Function

#End Region

#End Region

#Region " Funciones "

        ''' <summary>
        ''' Returns the number of rows read. Each row overwrites the fields, so with three matching
        ''' rows it returns 3 and the object holds the last row. A column that is DBNull keeps the
        ''' value from the previous row or from the constructor.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            ' The status is cleared at the end only on success; on failure the a.ag.hlq() status is
            ' left for listeners.
            RaiseEvent EstatusChanged(a.ag.otw())

            FillRecord = 0

            Dim MySqlSentencia As String = GetSentenciaSelect(ListaCampos:=a.ag.pnm(), _
                                                              Parámetros:=Parámetros)

            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConexión)
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlDataReader = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                ' InicializaRegistro runs after each row is filled, so the snapshot always matches
                ' the row currently loaded and a later UpdateRecord sees no pending changes.
                While MySqlDataReader.Read
                    FillRecordFromDataReader(DataReader:=MySqlDataReader)
                    InicializaRegistro()
                    FillRecord += 1
                End While
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(a.ag.hlq())
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(a.ag.hlq())
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
        End Function

        ''' <summary>
        ''' Reads the six columns by the names a.ag.pnn to a.ag.pns. A DBNull column leaves its
        ''' field untouched instead of setting it to Nothing or StringNull().
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            If Not IsDBNull(DataReader(a.ag.pnn)) Then ClasificaciónEnvíos = DataReader(a.ag.pnn)
            If Not IsDBNull(DataReader(a.ag.pno)) Then ClasificaciónRecepciones = DataReader(a.ag.pno)
            If Not IsDBNull(DataReader(a.ag.pnp)) Then ConfiguraciónEnvíos = DataReader(a.ag.pnp)
            If Not IsDBNull(DataReader(a.ag.pnq)) Then ConfiguraciónRecepciones = DataReader(a.ag.pnq)
            If Not IsDBNull(DataReader(a.ag.pnr)) Then ConfiguraciónSaldo = DataReader(a.ag.pnr)
            If Not IsDBNull(DataReader(a.ag.pns)) Then ConfiguraciónCorte = DataReader(a.ag.pns)
        End Sub

        ''' <summary>
        ''' Returns the number of rows that ExecuteNonQuery reports as affected, or 0 when no field
        ''' differs from RegistroOriginal.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(a.ag.oty())

            UpdateRecord = 0

            Dim MySqlSentencia As String = StringNull()
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                ' The transaction begins before the change check, so both outcomes have to end it:
                ' commit after the write, or roll back when there is nothing to write.
                MySqlTransacción = MySqlConexión.BeginTransaction

                MySqlSentencia = GetSentenciaUpdate()
                If MySqlSentencia <> StringNull() Then

                    MySqlComando.CommandText = MySqlSentencia

                    ' Clearing first also matters when the same command is reused, because
                    ' AddParámetros would otherwise add a second set of parameters with the same
                    ' names.
                    MySqlComando.Parameters.Clear()
                    ' Original values get the a.ag.hlu() suffix and current values get none, so old and
                    ' new values of each field have distinct parameter names in the same
                    ' collection. That is why the collection is cleared first.
                    AddParámetros(MySqlComando, RegistroOriginal, a.ag.hlu())
                    AddParámetros(MySqlComando, Me)

                    UpdateRecord = MySqlComando.ExecuteNonQuery

                    MySqlTransacción.Commit()
                    ' Takes the new snapshot only after the commit. If the commit throws, the old
                    ' snapshot stays, and a retry still finds the same fields changed.
                    InicializaRegistro()
                Else
                    ' Nothing differs from the snapshot, so nothing is sent. The empty transaction
                    ' is rolled back and the method returns 0.
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySql.Data.MySqlClient.MySqlException
                ' The transaction is still Nothing if Open or BeginTransaction failed, which is
                ' why it is checked before Rollback.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(a.ag.hlq())
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(a.ag.hlq())
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
        End Function

#End Region

#End Region
    End Class

End Namespace

Namespace Database.Módulos.Cooperativas.Pescadores


    ''' <summary>
    ''' A List of Registro whose methods fill, update or delete all of its items against the
    ''' database. Each method raises its own EstatusChanged in the same start, failure and
    ''' empty-text pattern as the single record.
    ''' </summary>
    Public Class Colección
        Inherits List(Of Registro)

#Region " Declaraciones "

#Region " Eventos "

        Public Event EstatusChanged(ByVal Estatus As String)

#End Region

#End Region

#Region " Métodos "

        Public Sub New()
        End Sub

#End Region

#Region " Funciones "

        ''' <summary>
        ''' Returns Count after the loop, which equals the number of rows read because the list was
        ''' cleared first.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(a.ag.hlo())

            FillRecords = 0
            ' Emptied before the query, so a failed call leaves only the rows added before the
            ' exception.
            Clear()

            Dim MySqlSentencia As String = Registro.GetSentenciaSelect(ListaCampos:=a.ag.hnl(), _
                                                                       Parámetros:=Parámetros)

            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConexión)
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Dim Renglón As Registro
            Try
                MySqlConexión.Open()
                MySqlDataReader = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                While MySqlDataReader.Read
                    ' A new instance is made for each row so that list items share no state. Each
                    ' one takes its own snapshot right away, so the whole list starts with no
                    ' pending changes.
                    Renglón = New Registro
                    Renglón.FillRecordFromDataReader(DataReader:=MySqlDataReader)
                    Renglón.InicializaRegistro()
                    Add(item:=Renglón)
                End While
                FillRecords = Count
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(a.ag.hlq())
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(a.ag.hlq())
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
        End Function

        ''' <summary>
        ''' Returns a DataTable rather than Registro objects. DataTable.Load reads the reader to its
        ''' end, and the table's columns follow whatever the select returns.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(a.ag.hlo())

            FillRecordsForFindRecord = New DataTable

            Dim MySqlSentencia As String = Registro.GetSentenciaSelectForFindRecord(a.ag.hnm(), _
                                                                                    Parámetros)

            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConexión)
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                MySqlDataReader = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                FillRecordsForFindRecord.Load(MySqlDataReader)
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(a.ag.hlq())
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(a.ag.hlq())
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(String.Empty)
        End Function

#Region " Update "

        ''' <summary>
        ''' Returns the total number of affected rows across all items. An empty list opens no
        ''' connection and returns 0.
        ''' </summary>
        Public Function UpdateRecords() As Integer
            RaiseEvent EstatusChanged(a.ag.hlt())

            UpdateRecords = 0

            Dim MySqlSentencia As String = StringNull()
            If Count > 0 Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
                    ' Items whose GetSentenciaUpdate returns StringNull() are skipped. For
                    ' example, if two of five items changed, only two statements run and their
                    ' affected counts are added together.
                    For Each Renglón As Registro In Me
                        MySqlSentencia = Renglón.GetSentenciaUpdate()
                        If MySqlSentencia <> StringNull() Then
                            ' The one command is reused for every item, so its parameters are
                            ' cleared before each item's old and new values are bound.
                            MySqlComando.Parameters.Clear()
                            Registro.AddParámetros(MySqlComando, Renglón.RegistroOriginal, a.ag.hlu())
                            Registro.AddParámetros(MySqlComando, Renglón)
                            MySqlComando.CommandText = MySqlSentencia
                            UpdateRecords += MySqlComando.ExecuteNonQuery
                        End If
                    Next
                    ' The commit covers all items together. An error on any item rolls back the
                    ' whole batch, and because no snapshot has been refreshed yet, every item
                    ' still shows its pending changes.
                    MySqlTransacción.Commit()
                    ' Snapshots are refreshed only after a successful commit, in a second pass, so
                    ' a failed batch leaves every item's change detection as it was.
                    For Each Renglón As Registro In Me
                        Renglón.InicializaRegistro()
                    Next
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(a.ag.hlq())
                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(a.ag.hlq())
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(String.Empty)
        End Function

#End Region

#Region " Delete "

        ''' <summary>
        ''' Uses the same one-transaction pattern as UpdateRecords. Each item binds only its current
        ''' values, with no suffix, and the method returns the total number of affected rows.
        ''' </summary>
        Public Function DeleteRecords() As Integer
            RaiseEvent EstatusChanged(a.ag.hmc())

            DeleteRecords = 0

            Dim MySqlSentencia As String = StringNull()
            If Count > 0 Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand = Nothing
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
                    For Each Renglón As Registro In Me
                        ' The statement comes from a shared method and does not depend on the
                        ' item. What differs between items is only the parameter values bound
                        ' next.
                        MySqlSentencia = Registro.GetSentenciaDelete()
                        If MySqlSentencia <> StringNull() Then
                            MySqlComando.Parameters.Clear()
                            Registro.AddParámetros(MySqlComando, Renglón)
                            MySqlComando.CommandText = MySqlSentencia
                            DeleteRecords += MySqlComando.ExecuteNonQuery
                        End If
                    Next
                    MySqlTransacción.Commit()
                    ' The list is emptied only after the commit. If deletion fails and is rolled
                    ' back, the items stay in the list.
                    Clear()
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(a.ag.hlq())
                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(a.ag.hlq())
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(String.Empty)
        End Function

#End Region

#End Region

    End Class

    ''' <summary>
    ''' Holds the table name and the column lists for this table, and one property per column.
    ''' </summary>
    Public Class Estructura

#Region " Constantes "

        '   Constantes públicas que definen los campos para las sentencias select, update, insert...

        Public Const TableName As String = "coopes"
        ''' <summary>
        ''' The four columns are listed in the same order in every constant below, and the report
        ''' variants prefix each alias with Pescador_.
        ''' </summary>
        Public Const ListaCampos As String = "copes_cod,copes_nom,copes_cli,copes_pro"
        Public Const ListaCamposForFindRecord As String = "copes_cod AS Código,copes_nom AS Nombre"
        Public Const ListaCamposForReports As String = "copes_cod AS Pescador_Código,copes_nom AS Pescador_Nombre,copes_cli AS Pescador_Cliente,copes_pro AS Pescador_Proveedor"
        ''' <summary>
        ''' The alias variants contain the literal token [Alias] before each column and inside each
        ''' alias name. Code that uses them must replace that token, since it is not a valid table
        ''' reference as written.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].copes_cod,[Alias].copes_nom,[Alias].copes_cli,[Alias].copes_pro"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].copes_cod AS [Alias]_Código,[Alias].copes_nom AS [Alias]_Nombre"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].copes_cod AS [Alias]_Pescador_Código,[Alias].copes_nom AS [Alias]_Pescador_Nombre,[Alias].copes_cli AS [Alias]_Pescador_Cliente,[Alias].copes_pro AS [Alias]_Pescador_Proveedor"

#End Region

#Region " Propiedades "

        Private _Codigo As String
        Public Property Código As String
            Get
                Return _Codigo
            End Get
            Set(ByVal Valor As String)
                _Codigo = Valor
            End Set
        End Property

        Private _Nombre As String
        Public Property Nombre As String
            Get
                Return _Nombre
            End Get
            Set(ByVal Valor As String)
                _Nombre = Valor
            End Set
        End Property

        Private _Cliente As Ventas.Clientes.Registro
        Public Property Cliente As Ventas.Clientes.Registro
            Get
                Return _Cliente
            End Get
            Set(ByVal Valor As Ventas.Clientes.Registro)
                _Cliente = Valor
            End Set
        End Property

        Private _Proveedor As Compras.Proveedores.Registro
        Public Property Proveedor As Compras.Proveedores.Registro
            Get
                Return _Proveedor
            End Get
            Set(ByVal Valor As Compras.Proveedores.Registro)
                _Proveedor = Valor
            End Set
        End Property

#End Region

    End Class

End Namespace
