' Represents one row of the Sat.Banco table, performs single-row reads and writes against MySQL,
' and supplies the shared SQL builders that Colección also uses. Change tracking rests on
' RegistroOriginal: InicializaRegistro copies the current Código and Nombre into it after each
' load, insert or update. GetSentenciaUpdate compares against that copy to build an UPDATE that
' touches only changed columns and is keyed on the original code. RegistroOriginal must therefore
' be set before an update is built. Each data method opens its own connection and raises
' EstatusChanged at start, on error, and with an empty text at the end.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Sat.Banco
    Public Class Registro : Inherits Estructura

#Region "EstatusChanged"
        Public Event EstatusChanged(ByVal Estatus As String)
#End Region

#Region "RegistroOriginal"
        ''' <summary>
        ''' Snapshot of the values last read or saved; Nothing until InicializaRegistro runs, and
        ''' the snapshot's own RegistroOriginal stays Nothing.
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
#End Region

        ''' <summary>
        ''' Fields start as CadenaVacía, so a new record binds and compares CadenaVacía rather than
        ''' Nothing, and columns later read as DBNull keep that value.
        ''' </summary>
        Public Sub New()
            Código = CadenaVacía
            Nombre = CadenaVacía
        End Sub

        ''' <summary>
        ''' Whatever Destino holds is discarded: it is replaced by a new Registro carrying copies of
        ''' Código and Nombre, and the caller's variable receives it through ByRef.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Código = Código
                .Nombre = Nombre
            End With
        End Sub

        ''' <summary>
        ''' Replaces RegistroOriginal with a fresh copy of the current values, so later edits on
        ''' this object are not mirrored in the snapshot; after it, GetSentenciaUpdate returns empty
        ''' until a field changes.
        ''' </summary>
        Public Sub InicializaRegistro()
            Dim RegistroClonado As Registro = RegistroOriginal
            Clonar(RegistroClonado)
            RegistroOriginal = RegistroClonado
        End Sub

#Region "Shared"

        ''' <summary>
        ''' Describes the two search-grid columns, both left aligned with an empty format, pairing
        ''' the display texts CódigoForFindRecord and NombreForFindRecord with the Código and Nombre
        ''' fields.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {
                New Core.Database.Bases.Columna With {
                    .Texto = CódigoForFindRecord,
                    .Campo = Campos.Código,
                    .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda,
                    .Formato = CadenaVacía
                    },
                    New Core.Database.Bases.Columna With {
                    .Texto = NombreForFindRecord,
                    .Campo = Campos.Nombre,
                    .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda,
                    .Formato = CadenaVacía
                    }
                    }
        End Function

        ''' <summary>
        ''' Binds two parameters named p_Código and p_Nombre followed by Sufijo. With the default
        ''' empty suffix they match the placeholders of the insert, delete and SET clauses; with
        ''' ParamSufijo.Original they match the WHERE key of the update.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")

            With Objeto
                MySqlComando.Parameters.AddWithValue(p_Código + Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(p_Nombre + Sufijo, .Nombre)
            End With

        End Sub

        ''' <summary>
        ''' Each select builder wraps the fixed select-from text for the table and passes filtering
        ''' to the core builder through Parámetros; the ListaCampos argument lets a caller narrow or
        ''' rename the columns.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(Select_ + ListaCampos + From + Tablas.SAT_Banco, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(Select_ + ListaCamposForFindRecord + From + Tablas.SAT_Banco, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(Select_ + ListaCamposForReports + From + Tablas.SAT_Banco, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Columns are listed in the same order as the placeholders, Código then Nombre, so
        ''' ListaCampos and the values list must change together.
        ''' </summary>
        Public Shared Function GetSentenciaInsert() As String
            Return Insert_Into + Tablas.SAT_Banco + Columnas_Abre + ListaCampos + Columnas_Cierra +
                    Values + Parámetros_Abre +
                    p_Código + Separador +
                    p_Nombre +
                    Parámetros_Cierra
        End Function

        ''' <summary>
        ''' Keyed on the unsuffixed p_Código, so it deletes by the current Código value, limited to
        ''' one row.
        ''' </summary>
        Public Shared Function GetSentenciaDelete() As String
            Return Delete_From + Tablas.SAT_Banco +
                    Where + Campos.Código + Igual_A + p_Código +
                    Limit1
        End Function

#End Region

#Region "Methods"

        ''' <summary>
        ''' Returns an empty string when neither field differs from RegistroOriginal. For example,
        ''' with Código unchanged and Nombre edited, the result is the update prefix plus only the
        ''' Nombre assignment. Its WHERE compares Código with the Original-suffixed parameter, so an
        ''' edited code still finds its old row.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim SentenciaUpdate As String = CadenaVacía
            With Me
                If .Código <> RegistroOriginal.Código OrElse
                    .Nombre <> RegistroOriginal.Nombre Then
                    SentenciaUpdate = Update + Tablas.SAT_Banco + Set_
                    If .Código <> RegistroOriginal.Código Then
                        SentenciaUpdate += Campos.Código + Igual_A + p_Código + Separador
                    End If
                    If .Nombre <> RegistroOriginal.Nombre Then
                        SentenciaUpdate += Campos.Nombre + Igual_A + p_Nombre + Separador
                    End If
                    ' Drops the final character to remove the separator left after the last
                    ' assignment; this relies on Separador being one character long.
                    SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)
                    SentenciaUpdate += Where + Campos.Código + Igual_A + p_Código + ParamSufijo.Original +
                                        Limit1
                End If

            End With
            Return SentenciaUpdate
        End Function

        ''' <summary>
        ''' Every row read overwrites this object's fields and refreshes the snapshot, so with
        ''' several matching rows the last one wins while the return value counts all of them. With
        ''' no rows the object is left unchanged and 0 is returned.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_CargandoRegistro)

            Dim NúmeroRegistros = 0

            Dim SentenciaSelect As String = GetSentenciaSelect(ListaCampos, Parámetros)

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(SentenciaSelect, MySqlConexión)
            Dim MySqlLector As MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()

                MySqlLector = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                Do While MySqlLector.Read
                    FillRecordFromDataReader(MySqlLector)
                    InicializaRegistro()
                    NúmeroRegistros += 1
                Loop

            Catch MySqlException As MySqlException
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw MySqlException
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw ex
            Finally
                If Not IsNothing(MySqlLector) Then
                    MySqlLector.Close()
                End If
                If Not IsNothing(MySqlComando) Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(CadenaVacía)

            Return NúmeroRegistros

        End Function

        ''' <summary>
        ''' Reads by column name, so the select must include both fields; a DBNull column leaves the
        ''' current value in place instead of clearing it.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)

            With Me

                If Not IsDBNull(DataReader.Item(Campos.Código)) Then
                    .Código = CStr(DataReader.Item(Campos.Código))
                End If

                If Not IsDBNull(DataReader.Item(Campos.Nombre)) Then
                    .Nombre = CStr(DataReader.Item(Campos.Nombre))
                End If

            End With

        End Sub

        ''' <summary>
        ''' Inserts the current values in a transaction and, after the commit, snapshots them so an
        ''' immediate UpdateRecord finds nothing to change. Returns the affected row count.
        ''' </summary>
        Public Function AddRecord() As Integer

            RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_AgregandoElRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = CadenaVacía

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            Try

                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaInsert()

                If Not Sentencia = CadenaVacía Then

                    MySqlComando.CommandText = Sentencia

                    MySqlComando.Parameters.Clear()

                    AddParámetros(MySqlComando, Me)

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery

                    MySqlTransacción.Commit()

                    InicializaRegistro()

                Else
                    ' An empty statement rolls back the unused transaction and returns 0 without
                    ' touching the snapshot.
                    MySqlTransacción.Rollback()
                End If

            Catch MySqlException As MySqlException
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw MySqlException
            Catch ex As Exception
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw ex
            Finally
                If Not IsNothing(MySqlComando) Then
                    MySqlComando.Dispose()
                End If
                If Not IsNothing(MySqlTransacción) Then
                    MySqlTransacción.Dispose()
                End If
                If Not IsNothing(MySqlConexión) Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(CadenaVacía)

            Return NúmeroRegistros

        End Function

        ''' <summary>
        ''' Builds the update from the differences with RegistroOriginal, binding both the original
        ''' key and the current values; an unchanged record rolls back and returns 0. After the
        ''' commit the snapshot is refreshed, so the next call returns 0 until another edit.
        ''' </summary>
        Public Function UpdateRecord() As Integer

            RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ActualizandoElRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = CadenaVacía

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            Try

                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaUpdate()

                If Not Sentencia = CadenaVacía Then

                    MySqlComando.CommandText = Sentencia

                    MySqlComando.Parameters.Clear()

                    AddParámetros(MySqlComando, RegistroOriginal, ParamSufijo.Original)
                    AddParámetros(MySqlComando, Me)

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery

                    MySqlTransacción.Commit()

                    InicializaRegistro()

                Else
                    MySqlTransacción.Rollback()
                End If

            Catch MySqlException As MySqlException
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw MySqlException
            Catch ex As Exception
                If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                Throw ex
            Finally
                If Not IsNothing(MySqlComando) Then
                    MySqlComando.Dispose()
                End If
                If Not IsNothing(MySqlTransacción) Then
                    MySqlTransacción.Dispose()
                End If
                If Not IsNothing(MySqlConexión) Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(CadenaVacía)

            Return NúmeroRegistros

        End Function

        ''' <summary>
        ''' Deletes the row whose code equals the current Código; the fields and the snapshot are
        ''' left as they were.
        ''' </summary>
        Public Function DeleteRecord() As Integer

            RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_EliminandoElRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = GetSentenciaDelete()
            If Not Sentencia = CadenaVacía Then

                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                ' Parameters are bound before the connection opens; the statement text itself does
                ' not depend on the record's values.
                MySqlComando.Parameters.Clear()

                AddParámetros(MySqlComando, Me)

                Try

                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery

                    MySqlTransacción.Commit()

                Catch MySqlException As MySqlException
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                    Throw MySqlException
                Catch ex As Exception
                    If Not IsNothing(MySqlTransacción) Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(My.Resources.Cliente_Database_Save_ErrorAlCargarLosRegistros)
                    Throw ex
                Finally
                    If Not IsNothing(MySqlComando) Then
                        MySqlComando.Dispose()
                    End If
                    If Not IsNothing(MySqlTransacción) Then
                        MySqlTransacción.Dispose()
                    End If
                    If Not IsNothing(MySqlConexión) Then
                        MySqlConexión.Dispose()
                    End If
                End Try

            End If

            RaiseEvent EstatusChanged(CadenaVacía)

            Return NúmeroRegistros

        End Function

#End Region

    End Class
End Namespace
