' Represents one row of the comcfgtip table and performs its read, insert, update and delete
' against MySQL. Each record keeps a copy of its values in RegistroOriginal, taken by
' InicializaRegistro after each load and after each successful insert or update.
' GetSentenciaUpdate compares the current values with that copy, so it writes only the changed
' columns and finds the row by its previous code. Each database method opens its own connection,
' reports its phase through EstatusChanged and rethrows errors, rolling back when a transaction is
' open. Colección reuses the shared statement builders and AddParámetros.
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos.My.Resources
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Compras.Configuración.Tipos
Public Class Registro
    Inherits Estructura

#Region " Members. "

    ''' <summary>
    ''' Nothing until InicializaRegistro runs. GetSentenciaUpdate and UpdateRecord read its fields,
    ''' so a newly constructed record must be loaded, inserted or initialised before it is updated.
    ''' </summary>
    Private mRegistroOriginal As Registro

#End Region ' Members.

    ''' <summary>
    ''' Reads the single row with the highest code, ordered by the code text, and passes that code
    ''' to Folios.GetSiguienteFolio. Errors are passed on to the caller. The result is always
    ''' upper-cased.
    ''' </summary>
    Public Shared Function GetSiguienteCódigo() As String
        Dim SiguienteCódigo As String = ConstStrEmpty
        ' If the table has no rows, FillRecord reads nothing and Código keeps the ConstStrEmpty
        ' set by the constructor. That value is what GetSiguienteFolio then receives.
        Dim MiembroTemporal As New Registro

        Try
            MiembroTemporal.FillRecord(New Core.Database.Parámetros() With {.OrderBy = "cct_cod DESC", .NúmeroRegistros = 1})

            SiguienteCódigo = MiembroTemporal.Código
            SiguienteCódigo = Folios.GetSiguienteFolio(SiguienteCódigo, True)
        Catch ex As MySqlException
            Throw ex
        Catch ex As Exception
            Throw ex
        End Try

        Return SiguienteCódigo.ToUpper
    End Function

#Region " Constructores. "

    Public Sub New()
        MyBase.New()

        ' Both fields start as ConstStrEmpty rather than Nothing, and FillRecordFromDataReader
        ' keeps these values for DBNull columns.
        Me.Código = ConstStrEmpty
        Me.Nombre = ConstStrEmpty
    End Sub

#End Region ' Constructores.

#Region " Properties. "

    ''' <summary>
    ''' Public so that Colección.UpdateRecords can bind its WHERE parameters from the snapshot.
    ''' </summary>
    Public Property RegistroOriginal As Registro
        Get
            Return mRegistroOriginal
        End Get
        Set(ByVal Value As Registro)
            mRegistroOriginal = Value
        End Set
    End Property

#End Region ' Properties.

#Region " Methods. "

    ''' <summary>
    ''' ByRef lets the method replace the caller's variable with a brand-new Registro, so any
    ''' earlier snapshot object is left unmodified. Only Código and Nombre are copied, and the
    ''' copy's own RegistroOriginal stays Nothing.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro

        Dim Miembro = Destino

        With Me
            Miembro.Código = .Código
            Miembro.Nombre = .Nombre
        End With

    End Sub

    ''' <summary>
    ''' Marks the current values as the saved state. Until a property changes again,
    ''' GetSentenciaUpdate returns ConstStrEmpty and UpdateRecord writes nothing.
    ''' </summary>
    Public Sub InicializaRegistro()
        Me.Clonar(mRegistroOriginal)
    End Sub

    ''' <summary>
    ''' Describes the two left-aligned, unformatted grid columns. Each Campo is the raw column name,
    ''' and each header text matches an alias in ListaCamposForFindRecord.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
        Return New List(Of Columna) From {
            New Columna() With {.Texto = "Código", .Campo = "cct_cod", .Alineación = AlineaciónColumnaEnum.AlineaciónIzquierda, .Formato = ConstStrEmpty},
            New Columna() With {.Texto = "Nombre", .Campo = "cct_nom", .Alineación = AlineaciónColumnaEnum.AlineaciónIzquierda, .Formato = ConstStrEmpty}
        }
    End Function

    ''' <summary>
    ''' Parameter names are built from campos.Código and campos.Nombre plus Sufijo, and they must
    ''' match the @ placeholders in the statements. Updates call this twice on one command: first
    ''' with the snapshot and SufijoSQLWHERE for the WHERE key, then with the current values for
    ''' SET.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = ConstStrEmpty)
        Dim Miembro As Registro = Objeto
        Dim MySqlParámetros As MySqlParameterCollection = MySqlComando.Parameters

        MySqlParámetros.AddWithValue(campos.Código & Sufijo, Miembro.Código)
        MySqlParámetros.AddWithValue(campos.Nombre & Sufijo, Miembro.Nombre)

        Miembro = Nothing
    End Sub

    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
        ' Only the SELECT … FROM part is built here, and
        ' Core.Database.Funciones.GetSentenciaSelect completes the statement from Parámetros. The
        ' ListaCampos argument defaults to the constant of the same name.
        Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM " & TableName, Parámetros, ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
        Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForFindRecord & " FROM " & TableName, Parámetros, ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
        Return Core.Database.Funciones.GetSentenciaSelect(
            "SELECT " & Estructura.ListaCamposForReports & " FROM " & TableName,
            Parámetros, ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaInsert() As String
        Return "INSERT INTO " & TableName & " (cct_cod,cct_nom) VALUES (@cct_cod,@cct_nom)"
    End Function

    Public Shared Function GetSentenciaDelete() As String
        ' Matches on the bound cct_cod value, which AddParámetros takes from the record's current
        ' Código. LIMIT 1 removes at most one row.
        Return "DELETE FROM " & TableName & " WHERE cct_cod=@cct_cod LIMIT 1"
    End Function

    Public Function GetSentenciaUpdate() As String
        Dim Sentencia As String = ConstStrEmpty

        'Si hubo cambios.
        If (Me.Código <> mRegistroOriginal.Código OrElse
            Me.Nombre <> mRegistroOriginal.Nombre) Then

            Sentencia = "UPDATE " & TableName & " SET "

            If Me.Código <> mRegistroOriginal.Código Then
                Sentencia &= "cct_cod=@cct_cod,"
            End If

            If Me.Nombre <> mRegistroOriginal.Nombre Then
                Sentencia &= "cct_nom=@cct_nom,"
            End If

            ' The outer check ensures at least one clause was appended, so there is always a
            ' trailing comma to drop.
            Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)

            ' The key is the snapshot's code, so a record whose Código was edited still updates
            ' its old row. @cct_codPREV must match the name that AddParámetros builds with
            ' SufijoSQLWHERE.
            Sentencia &= " WHERE cct_cod=@cct_codPREV LIMIT 1"
        End If

        Return Sentencia
    End Function

    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Each row read overwrites this object and refreshes its snapshot, so when several rows match,
    ''' the record ends up holding the last one. Returns the number of rows read; 0 means the fields
    ''' were left unchanged.
    ''' </summary>
    Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer

        Dim NúmeroRegistros As Integer = 0

        RaiseEvent EstatusChanged(ConsultandoBaseDeDatos)

        Dim Sentencia As String = GetSentenciaSelect(Estructura.ListaCampos, Parámetros)

        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Do While DataReader.Read
                Me.FillRecordFromDataReader(DataReader)
                Me.InicializaRegistro()
                NúmeroRegistros += 1
            Loop
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then DataReader.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(ConstStrEmpty)

        Return NúmeroRegistros
    End Function

    ''' <summary>
    ''' A DBNull column leaves the property at its previous value: the constructor's ConstStrEmpty,
    ''' or the prior row's value inside FillRecord's loop.
    ''' </summary>
    Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
        If Not IsDBNull(DataReader.Item("cct_cod")) Then Me.Código = CStr(DataReader.Item("cct_cod"))
        If Not IsDBNull(DataReader.Item("cct_nom")) Then Me.Nombre = CStr(DataReader.Item("cct_nom"))
    End Sub

    ''' <summary>
    ''' Inserts this record's current values and commits. The snapshot is refreshed only after the
    ''' commit, so GetSentenciaUpdate then treats the inserted values as saved. Returns the number
    ''' of rows affected.
    ''' </summary>
    Public Function AddRecord() As Integer
        Dim NúmeroRegistros As Integer = 0

        RaiseEvent EstatusChanged(InsertandoRegistro)

        Dim Sentencia As String = ConstStrEmpty
        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction()

            Sentencia = GetSentenciaInsert()
            If Sentencia <> ConstStrEmpty Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                NúmeroRegistros = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
                Me.InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch ex As MySqlException
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(ConstStrEmpty)

        Return NúmeroRegistros
    End Function

    ''' <summary>
    ''' When nothing changed, the transaction is rolled back and 0 is returned without running a
    ''' statement. Otherwise the snapshot binds the WHERE key and the current values bind SET, in
    ''' that order, on one command.
    ''' </summary>
    Public Function UpdateRecord() As Integer
        Dim NúmeroRegistros As Integer = 0

        RaiseEvent EstatusChanged(GuardandoRegistro)

        Dim Sentencia As String = ConstStrEmpty
        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction()

            Sentencia = GetSentenciaUpdate()
            If Sentencia <> ConstStrEmpty Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, mRegistroOriginal, SufijoSQLWHERE)
                AddParámetros(MySqlComando, Me)
                NúmeroRegistros = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
                ' Refreshed only after the commit, so if the update fails the record keeps its
                ' edits and its old key and the call can be repeated.
                Me.InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch ex As MySqlException
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
            Throw ex
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try

        RaiseEvent EstatusChanged(ConstStrEmpty)

        Return NúmeroRegistros
    End Function

    ''' <summary>
    ''' Parameters are bound from the current Código before the connection opens. The object is
    ''' neither cleared nor re-snapshotted after the delete. Returns the number of rows removed,
    ''' which LIMIT 1 keeps at 0 or 1.
    ''' </summary>
    Public Function DeleteRecord() As Integer
        Dim NúmeroRegistros As Integer = 0

        RaiseEvent EstatusChanged(BorrandoRegistro)

        Dim Sentencia As String = GetSentenciaDelete()

        If Sentencia <> ConstStrEmpty Then
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString())
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            MySqlComando.Parameters.Clear()

            AddParámetros(MySqlComando, Me)

            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()

                NúmeroRegistros = MySqlComando.ExecuteNonQuery

                MySqlTransacción.Commit()
            Catch ex As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ErrorAlConsultarBaseDeDatos)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
        End If

        RaiseEvent EstatusChanged(ConstStrEmpty)

        Return NúmeroRegistros
    End Function

#End Region ' Methods.

End Class
End Namespace
