' Persists kit lines in MySQL by extending the field class with a snapshot of the last loaded or
' saved state. Reads go through GetSentenciaSelect and FillRecordFromDataReader, and after each
' successful read or write InicializaRegistro copies the current values into RegistroOriginal.
' GetSentenciaUpdate compares against that snapshot to build a SET clause with only the changed
' columns. Each database method opens its own connection from the global connection string and
' reports progress, errors and completion through EstatusChanged.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database

Namespace Database.Módulos.Inventarios.Kits
    Public Class Registro
        Inherits ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Estructura
        ''' <summary>
        ''' Raised with a status text when an operation starts, again with the error state on
        ''' failure, and with Constantes.Nada once it completes.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Snapshot of the values last read or saved. It is Nothing until InicializaRegistro runs,
        ''' and GetSentenciaUpdate reads it without a check.
        ''' </summary>
        Private maobjRegistroOriginal As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro

        Public Property RegistroOriginal() As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro
            Get
                Return maobjRegistroOriginal
            End Get
            Set(ByVal value As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro)
                maobjRegistroOriginal = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
            Me.Artículo = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.Nada
            Me.Renglón = 0
            Me.Cantidad = 0D
            ' A fresh component record lets AddParámetros and GetSentenciaUpdate read
            ' Componente.Código without a Nothing check.
            Me.Componente = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
        End Sub

        ''' <summary>
        ''' Replaces Destino with a new record and copies the three scalar fields. It passes the
        ''' component to the component's own Clonar, with the new record's Componente as the target.
        ''' The copy's RegistroOriginal is left Nothing.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro)
            Destino = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro
            With Destino
                .Artículo = Me.Artículo
                .Renglón = Me.Renglón
                .Cantidad = Me.Cantidad
                Me.Componente.Clonar(.Componente)
            End With
        End Sub

        Public Sub InicializaRegistro()
            ' RegistroOriginal is a property, so VB passes it ByRef by copy-in/copy-out, and the
            ' setter receives the new clone when Clonar returns; the snapshot is a separate
            ' instance from this one.
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Builds the lookup grid columns: the article is left aligned, the line number is right
        ''' aligned as an integer, and the quantity is right aligned with the quantity format. No
        ''' component column is included.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
            Dim Columnas As New List(Of ZenriTor.Core.Database.Bases.Columna)
            Columnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.Artículo, .Campo = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveArtículo, .Alineación = Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = Constantes.Nada})
            Columnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.Renglón, .Campo = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveRenglón, .Alineación = Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = Constantes.Entero})
            Columnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.Cantidad, .Campo = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveCantidad, .Alineación = Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = Constantes.FormatoCantidad})
            Return Columnas
        End Function

        ''' <summary>
        ''' Binds the four columns under the parameter-name constants plus Sufijo. The suffix lets
        ''' two records bind into one command without name clashes, which UpdateRecord relies on
        ''' with Constantes.Original. Componente is bound by its Código, so it must not be Nothing.
        ''' </summary>
        Public Overloads Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ParámetroArtículo & Sufijo, .Artículo)
                MySqlComando.Parameters.AddWithValue(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ParámetroRenglón & Sufijo, .Renglón)
                MySqlComando.Parameters.AddWithValue(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ParámetroCantidad & Sufijo, .Cantidad)
                MySqlComando.Parameters.AddWithValue(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ParámetroComponente & Sufijo, .Componente.Código)
            End With
        End Sub

        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Estructura.ListaCampos, Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            ' Places the field list between the SELECT and FROM fragments and hands the text, with
            ' Parámetros, to the core builder for the MySql server.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaSelect & ListaCampos & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaFrom, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            ' Same shape as GetSentenciaSelect, but with the lookup FROM fragment and the aliased
            ' field list.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaSelect & ListaCamposForFindRecord & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaFromForFindRecord, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            'Atention, z.Select and y.Select Status Constantes must be in Sync.
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaSelectForReports.Replace(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SeleccionarRenglones, ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SeleccionarRenglönZ).Replace(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.NúmeroRenglones, ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.Nada) & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Componentes.Constantes.UnionAll & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaSelectForReports.Replace(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SeleccionarRenglones, ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SeleccionarRenglönY).Replace(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.NúmeroRenglones, ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.Subtotal) & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaTailForReports, Parámetros)
        End Function

        Public Overloads Shared Function GetSentenciaInsert() As String
            Return ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaInsert
        End Function

        Public Overloads Shared Function GetSentenciaDelete() As String
            Return ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaDelete
        End Function

        Public Function GetSentenciaUpdate() As String
            ' Returns Constantes.Nada when no field differs from RegistroOriginal, and
            ' UpdateRecord treats that as nothing to write. Example: if only Cantidad changed, the
            ' text is SentenciaSet plus AsignaCantidad, with its last character cut, then
            ' SentenciaWhere.
            Dim Assigns As String = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.Nada

            If Not (Me.Artículo = RegistroOriginal.Artículo AndAlso
                     Me.Renglón = RegistroOriginal.Renglón AndAlso
                     Me.Cantidad = RegistroOriginal.Cantidad AndAlso
                     Me.Componente.Código = RegistroOriginal.Componente.Código) Then

                Assigns = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaSet
                ' An assignment fragment is appended only for a changed column. The trim below
                ' removes exactly one trailing character from whichever fragment came last.
                If Me.Artículo <> RegistroOriginal.Artículo Then Assigns += ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.AsignaClaveArtículo
                If Me.Renglón <> RegistroOriginal.Renglón Then Assigns += ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.AsignaClaveRenglón
                If Me.Cantidad <> RegistroOriginal.Cantidad Then Assigns += ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.AsignaCantidad
                If Me.Componente.Código <> RegistroOriginal.Componente.Código Then Assigns += ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.AsignaComponente
                Assigns = Assigns.Substring(0, Assigns.Length - 1) 'Suprimimos última coma
                Assigns += ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.SentenciaWhere

            End If
            Return Assigns
        End Function

        ''' <summary>
        ''' Runs the select with Parámetros and loads each row into this same instance, so with
        ''' several matches the fields end up holding the last row. It returns the row count, and
        ''' zero rows leave the fields untouched.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(Constantes.EstadoCargandoRegistro)
            Dim Registros As Integer = 0

            Dim MySqlSentenciaSQL As String = GetSentenciaSelect(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.KeyFields, Parámetros)
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(MySqlSentenciaSQL, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' CloseConnection ties the connection to the reader, so closing the reader in
                ' Finally also closes the connection.
                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                While MySqlLector.Read()
                    FillRecordFromDataReader(MySqlLector)
                    ' The snapshot is taken after each row, so a later UpdateRecord compares
                    ' against what was read.
                    InicializaRegistro()
                    Registros += 1
                End While
            Catch ex As MySqlException
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Finally
                If Not IsNothing(MySqlLector) Then MySqlLector.Close()
                If Not IsNothing(MySqlComando) Then MySqlComando.Dispose()
                If Not IsNothing(MySqlConexión) Then MySqlConexión.Dispose()
            End Try
            ' This is reached only on success; after a failure, the error state is the last status
            ' raised.
            RaiseEvent EstatusChanged(Constantes.Nada)
            Return Registros
        End Function

        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            ' A DBNull column leaves the current field value in place instead of overwriting it.
            If Not IsDBNull(DataReader(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveArtículo)) Then Me.Artículo = CStr(DataReader(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveArtículo))
            If Not IsDBNull(DataReader(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveRenglón)) Then Me.Renglón = CShort(DataReader(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveRenglón))
            If Not IsDBNull(DataReader(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveCantidad)) Then Me.Cantidad = CDec(DataReader(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Constantes.ClaveCantidad))
            ' The component fills itself from the same reader row.
            Me.Componente.FillRecordFromDataReader(DataReader)
        End Sub

        ''' <summary>
        ''' Inserts the current values inside a transaction and returns the rows affected. If
        ''' GetSentenciaInsert yields Constantes.Nada, the transaction is rolled back and zero is
        ''' returned.
        ''' </summary>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(Constantes.EstadoAgregandoRegistro)
            Dim Registros As Integer = 0

            Dim MySqlSentenciaSQL As String = Constantes.Nada
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(MySqlSentenciaSQL, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                MySqlSentenciaSQL = GetSentenciaInsert()
                If MySqlSentenciaSQL <> Constantes.Nada Then
                    MySqlComando.CommandText = MySqlSentenciaSQL
                    MySqlComando.Parameters.Clear()
                    Registro.AddParámetros(MySqlComando, Me, Constantes.Nada)
                    Registros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    ' The snapshot is taken only after the commit, so from now on the record is
                    ' compared against the stored row.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySqlException
                ' Rolls back only if BeginTransaction was reached, then raises the error state
                ' before rethrowing to the caller.
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Catch ex As Exception
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Finally
                If Not IsNothing(MySqlComando) Then MySqlComando.Dispose()
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Dispose()
                If Not IsNothing(MySqlConexión) Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Constantes.Nada)
            Return Registros
        End Function

        ''' <summary>
        ''' Needs RegistroOriginal set, because GetSentenciaUpdate reads it. With no changes, the
        ''' transaction is rolled back and zero is returned. Otherwise the statement runs once and
        ''' the snapshot is refreshed after the commit.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(Constantes.EstadoActualizandoRegistro)
            Dim Registros As Integer = 0

            Dim MySqlSentenciaSQL As String = Constantes.Nada
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(MySqlSentenciaSQL, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                MySqlSentenciaSQL = GetSentenciaUpdate()
                If MySqlSentenciaSQL <> Constantes.Nada Then
                    MySqlComando.CommandText = MySqlSentenciaSQL
                    MySqlComando.Parameters.Clear()
                    ' Old values get the Original suffix and current values get none, so one
                    ' statement can refer to both the stored row and the new data.
                    Registro.AddParámetros(MySqlComando, Me.RegistroOriginal, Constantes.Original)
                    Registro.AddParámetros(MySqlComando, Me, Constantes.Nada)
                    Registros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySqlException
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Catch ex As Exception
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.EstadoError)
                Throw ex
            Finally
                If Not IsNothing(MySqlComando) Then MySqlComando.Dispose()
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Dispose()
                If Not IsNothing(MySqlConexión) Then MySqlConexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(Constantes.Nada)
            Return Registros
        End Function

        ''' <summary>
        ''' Binds all four current values before the connection opens and deletes inside a
        ''' transaction. It returns the rows affected, or zero when the delete text is
        ''' Constantes.Nada. The snapshot is not changed.
        ''' </summary>
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(Constantes.EstadoBorrandoRegistro)
            Dim Registros As Integer = 0

            Dim MySqlSentenciaSQL As String = GetSentenciaDelete()
            If MySqlSentenciaSQL <> Constantes.Nada Then
                Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(MySqlSentenciaSQL, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                Registro.AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction
                    Registros = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Catch ex As MySqlException
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(Constantes.EstadoError)
                    Throw ex
                Catch ex As Exception
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(Constantes.EstadoError)
                    Throw ex
                Finally
                    If Not IsNothing(MySqlComando) Then MySqlComando.Dispose()
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Dispose()
                    If Not IsNothing(MySqlConexión) Then MySqlConexión.Dispose()
                End Try
            End If
            RaiseEvent EstatusChanged(Constantes.Nada)
            Return Registros
        End Function
    End Class
End Namespace
