' Represents one row of a margin table and performs its own single-row read, insert, update and
' delete against MySQL. A record keeps a copy of itself in RegistroOriginal, which
' InicializaRegistro refreshes after each successful load or write. GetSentenciaUpdate compares
' against that copy to build an UPDATE that sets only changed columns and finds the row by the old
' values. Shared helpers build the SQL text and bind the five field values as named parameters,
' optionally with a suffix, and Colección also uses them for batch work. Each instance method
' raises EstatusChanged at start, on error and on normal completion.
Imports System.Data.Common
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Inventarios.ListaDeMárgenes
Public Class Registro
    Inherits Estructura
    Public Event EstatusChanged(ByVal Estatus As String)
    ''' <summary>
    ''' Snapshot of the values last read from or written to the database; Nothing until
    ''' InicializaRegistro runs.
    ''' </summary>
    Private mvarRegistroOriginal As Registro
    Public Property RegistroOriginal() As Registro
        Get
            Return mvarRegistroOriginal
        End Get
        Set(ByVal value As Registro)
            mvarRegistroOriginal = value
        End Set
    End Property
    ''' <summary>
    ''' These defaults stay in place for any column that FillRecordFromDataReader finds to be null.
    ''' </summary>
    Sub New()
        ListaDePrecios = 0
        Catálogo = ""
        CódigoRegistro = ""
        Margen = 0
        Tipo = ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMargenEnum.Porcentaje
    End Sub
    ''' <summary>
    ''' Always assigns a new Registro to Destino, so the snapshot never shares an instance with the
    ''' live record and later edits to Me do not change it.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro
        With Destino
            .ListaDePrecios = Me.ListaDePrecios
            .Catálogo = Me.Catálogo
            .CódigoRegistro = Me.CódigoRegistro
            .Margen = Me.Margen
            .Tipo = Me.Tipo
        End With
    End Sub
    Public Sub InicializaRegistro()
        ' Passing the property ByRef makes Visual Basic copy the new instance back into
        ' RegistroOriginal when Clonar returns.
        Me.Clonar(RegistroOriginal)
    End Sub
#Region "Métodos Generados"
    ''' <summary>
    ''' Describes the five columns shown in a find-record grid: header text, source field, alignment
    ''' and display format.
    ''' </summary>
    Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)
        Return New List(Of ZenriTor.Core.Database.Bases.Columna) From {
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Lista", .Campo = NommbreCampoListaDePrecios, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = ZenriTor.Core.Database.Enumeraciones.FormatoColumnaEnum.Entero},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Catálogo", .Campo = NommbreCampoCatálogo, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Código", .Campo = NommbreCampoCódigoRegistro, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Margen", .Campo = NommbreCampoMargen, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = ZenriTor.Core.Database.Enumeraciones.FormatoColumnaEnum.PorcentajeConFormatoMilesDosDecimales},
            New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Tipo", .Campo = NommbreCampoTipo, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = ZenriTor.Core.Database.Enumeraciones.FormatoColumnaEnum.Entero}
        }
    End Function
    ''' <summary>
    ''' The suffix lets one command carry the same five values twice under different names.
    ''' UpdateRecord relies on this, binding the original values for the WHERE clause and the
    ''' current values for SET.
    ''' </summary>
    Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
        With Objeto
            MySqlComando.Parameters.AddWithValue(NombreParámetroListaDePrecios & Sufijo, .ListaDePrecios)
            MySqlComando.Parameters.AddWithValue(NombreParámetroCatálogo & Sufijo, .Catálogo)
            MySqlComando.Parameters.AddWithValue(NombreParámetroCódigoRegistro & Sufijo, .CódigoRegistro)
            MySqlComando.Parameters.AddWithValue(NombreParámetroMargen & Sufijo, .Margen)
            MySqlComando.Parameters.AddWithValue(NombreParámetroTipo & Sufijo, .Tipo)
        End With
    End Sub
    ''' <summary>
    ''' The default field list selects the five columns; Parámetros is handed to the shared
    ''' GetSentenciaSelect helper together with the MySql server type.
    ''' </summary>
    Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "ilm_lis,ilm_cat,ilm_cod,ilm_mar,ilm_tip", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SENTENCIASELECT & ListaCampos & NombreTablaListaDeMárgenesPorClienteDetalle & SENTENCISELECTFIN, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function
    ''' <summary>
    ''' Same query shape, but each column is aliased, so a DataTable loaded from it gets the aliases
    ''' as column names.
    ''' </summary>
    Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "ilm_lis AS ListaDePrecios,ilm_cat AS Catálogo,ilm_cod AS CódigoRegistro,ilm_mar AS Margen,ilm_tip AS Tipo", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SENTENCIASELECT & ListaCamposForFindRecord & SENTENCISELECTFROM, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    Shared Function GetSentenciaSelectForReports(ByVal ListaDePrecios As Integer, Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ""
    End Function

    Shared Function GetSentenciaInsert() As String
        Return SENTENCIAINSERT
    End Function

    Shared Function GetSentenciaDelete() As String
        Return SENTENCIADETELE
    End Function

    ''' <summary>
    ''' Requires RegistroOriginal to be set. Returns an empty string when no field differs, which
    ''' callers treat as nothing to do. Example: if only Margen changed, the text is
    ''' SENTENCIAUPDATESET, then the margin field, " = " and its parameter name plus a comma. The
    ''' trailing comma is dropped and SENTENCIAUPDATEWHEREREGISTROUNICO is appended.
    ''' </summary>
    Function GetSentenciaUpdate() As String
        Dim Sentencia As String = ""
        If Me.ListaDePrecios <> RegistroOriginal.ListaDePrecios OrElse Me.Catálogo <> RegistroOriginal.Catálogo OrElse Me.CódigoRegistro <> RegistroOriginal.CódigoRegistro OrElse Me.Margen <> RegistroOriginal.Margen OrElse Me.Tipo <> RegistroOriginal.Tipo Then
            Sentencia = SENTENCIAUPDATESET
            If Me.ListaDePrecios <> RegistroOriginal.ListaDePrecios Then
                Sentencia &= NommbreCampoListaDePrecios & " = " & NombreParámetroListaDePrecios & ","
            End If
            If Me.Catálogo <> RegistroOriginal.Catálogo Then
                Sentencia &= NommbreCampoCatálogo & " = " & NombreParámetroCatálogo & ","
            End If
            If Me.CódigoRegistro <> RegistroOriginal.CódigoRegistro Then
                Sentencia &= NommbreCampoCódigoRegistro & " = " & NombreParámetroCódigoRegistro & ","
            End If
            If Me.Margen <> RegistroOriginal.Margen Then
                Sentencia &= NommbreCampoMargen & " = " & NombreParámetroMargen & ","
            End If
            If Me.Tipo <> RegistroOriginal.Tipo Then
                Sentencia &= NommbreCampoTipo & " = " & NombreParámetroTipo & ","
            End If
            ' Removes the comma left by the last appended assignment; at least one was appended
            ' because the outer test found a difference.
            Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
            Sentencia &= SENTENCIAUPDATEWHEREREGISTROUNICO
        End If
        Return Sentencia
    End Function

    ''' <summary>
    ''' Reads matching rows into this record and returns how many there were. With several rows each
    ''' one overwrites the previous, so the record ends with the final row's values. With none, the
    ''' fields and the snapshot are left as they were.
    ''' </summary>
    Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.LeerRegistroDeBase)
        Dim RegistrosAfectados As Integer = 0
        Dim MySqlSentencia As String = Registro.GetSentenciaSelect(, Parámetros)
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión)
        Dim MySqlDataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()
            ' CloseConnection makes closing the reader also close the connection. The Finally
            ' block also disposes the connection, in case no reader was opened.
            MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            Do While MySqlDataReader.Read
                FillRecordFromDataReader(MySqlDataReader)
                Me.InicializaRegistro()
                RegistrosAfectados = RegistrosAfectados + 1
            Loop
        Catch MySqlEx As MySqlException
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw MySqlEx
        Catch Ex As Exception
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw Ex
        Finally
            If MySqlDataReader IsNot Nothing Then
                MySqlDataReader.Close()
            End If
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If MySqlConexión IsNot Nothing Then
                MySqlConexión.Dispose()
            End If
        End Try

        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.Vacía)
        Return RegistrosAfectados
    End Function

    Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
        ' Each column is copied only when it is not null, so a null leaves the field as it was,
        ' for example the constructor default. The casts expect the column values to convert to
        ' Short, String, Decimal and the margin type enumeration.
        If Not IsDBNull(DataReader(NommbreCampoListaDePrecios)) Then Me.ListaDePrecios = CType(DataReader(NommbreCampoListaDePrecios), Short)
        If Not IsDBNull(DataReader(NommbreCampoCatálogo)) Then Me.Catálogo = CType(DataReader(NommbreCampoCatálogo), String)
        If Not IsDBNull(DataReader(NommbreCampoCódigoRegistro)) Then Me.CódigoRegistro = CType(DataReader(NommbreCampoCódigoRegistro), String)
        If Not IsDBNull(DataReader(NommbreCampoMargen)) Then Me.Margen = CType(DataReader(NommbreCampoMargen), Decimal)
        If Not IsDBNull(DataReader(NommbreCampoTipo)) Then Me.Tipo = CType(DataReader(NommbreCampoTipo), ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMargenEnum)
    End Sub

    ''' <summary>
    ''' Inserts the current values in a transaction and returns the affected rows. The snapshot is
    ''' refreshed only after the commit, so a following UpdateRecord compares against what was
    ''' stored.
    ''' </summary>
    Function AddRecord() As Integer
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.AltaDeRegistroEnBase)
        Dim RegistrosAfectados As Integer = 0
        Dim MySqlSentencia As String = ""
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction
            MySqlSentencia = GetSentenciaInsert()
            If MySqlSentencia <> "" Then
                MySqlComando.CommandText = MySqlSentencia
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me, "")
                RegistrosAfectados = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
                Me.InicializaRegistro()
            Else
                ' An empty statement leaves nothing to run, so the open transaction is rolled back
                ' and 0 is returned.
                MySqlTransacción.Rollback()
            End If
        Catch MySqlEx As MySqlException
            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw MySqlEx
        Catch Ex As Exception
            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw Ex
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
        ' Reached only on success; on error the last status stays the error text because the
        ' exception is rethrown.
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.Vacía)
        Return RegistrosAfectados
    End Function

    ''' <summary>
    ''' Sends only the changed columns and locates the row by the snapshot values. If nothing
    ''' changed, the transaction is rolled back and 0 is returned. After a commit the snapshot is
    ''' refreshed, so calling it again without edits does nothing.
    ''' </summary>
    Function UpdateRecord() As Integer
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ActualizandoRegistroEnBase)
        Dim RegistrosAfectados As Integer = 0
        Dim MySqlSentencia As String = ""
        Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction
            MySqlSentencia = GetSentenciaUpdate()
            If MySqlSentencia <> "" Then
                MySqlComando.CommandText = MySqlSentencia
                MySqlComando.Parameters.Clear()
                ' Both sets are bound. The snapshot goes under the WHERE suffix to find the stored
                ' row, and the current values go under the plain names that the SET list refers
                ' to.
                AddParámetros(MySqlComando, RegistroOriginal, NombreSufijoParámetroWhere)
                AddParámetros(MySqlComando, Me, "")
                RegistrosAfectados = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
                Me.InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch MySqlEx As MySqlException
            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw MySqlEx
        Catch Ex As Exception
            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
            Throw Ex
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
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.Vacía)
        Return RegistrosAfectados
    End Function

    ''' <summary>
    ''' Deletes using the current field values, not the snapshot, and returns the rows removed; the
    ''' record and its snapshot are left unchanged.
    ''' </summary>
    Function DeleteRecord() As Integer
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.BorrandoRegistroDeBase)
        Dim RegistrosAfectados As Integer = 0
        Dim MySqlSentencia As String = GetSentenciaDelete()
        If MySqlSentencia <> "" Then
            Dim MySqlConexión As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)
            MySqlComando.Parameters.Clear()
            ' Parameters are bound before the connection opens; only the execution needs an open
            ' connection.
            AddParámetros(MySqlComando, Me)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                RegistrosAfectados = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
            Catch MySqlEx As MySqlException
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
                Throw MySqlEx
            Catch Ex As Exception
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.ErrorAlLeerRegistro)
                Throw Ex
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
        RaiseEvent EstatusChanged(ZenriTor.JALRINIX.Módulos.Menciones.Vacía)
        Return RegistrosAfectados
    End Function
#End Region
End Class
End Namespace
