' Stores user records in a MySQL table using a snapshot-and-compare scheme. Reads and inserts copy
' the current values into RegistroOriginal through InicializaRegistro. Later edits are compared
' with that copy, so GetSentenciaUpdate writes only the changed columns and finds the row by its
' old values. Each database method opens its own connection, and each write method also opens its
' own transaction. Each one raises EstatusChanged with a progress message first, an error message
' before rethrowing, or an empty string when it completes.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases


Namespace Database.Módulos.Generales.Usuarios

Partial Public Class Registro

    ''' <summary>
    ''' Raised with a progress message before each database operation and with an error message just
    ''' before an exception is rethrown. It is raised with an empty string once the operation
    ''' finishes normally.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

#Region "Registro"
    ''' <summary>
    ''' Holds the values as last read or stored. GetSentenciaUpdate compares against it and
    ''' UpdateRecord binds it as the WHERE parameters, so it must be set before any update.
    ''' </summary>
    Private RegistroInterno As Registro

    Public Overloads Property RegistroOriginal As Registro
        Get
            Return RegistroInterno
        End Get
        Set(value As Registro)
            RegistroInterno = value
        End Set
    End Property

    ''' <summary>
    ''' Starts each field as an empty string so comparisons and parameters never see Nothing.
    ''' Columns that are NULL in the database leave this value in place.
    ''' </summary>
    Public Sub New()
        Código = ""
        Nombre = ""
        Contraseña = ""
        Parámetros = ""
    End Sub

    ''' <summary>
    ''' Always allocates a new Registro and copies the four fields into it, so the caller's
    ''' reference is replaced rather than modified, and later edits to Me do not reach the copy.
    ''' </summary>
    Public Overloads Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro
        With Destino
            .Código = Me.Código
            .Nombre = Me.Nombre
            .Contraseña = Me.Contraseña
            .Parámetros = Me.Parámetros
        End With
    End Sub

    Public Overloads Sub InicializaRegistro()
        ' RegistroOriginal is a property passed ByRef, so Visual Basic writes the new copy back
        ' through the setter when Clonar returns. This resets the baseline, after which unchanged
        ' fields produce no update.
        Clonar(RegistroOriginal)
    End Sub

#End Region

#Region "Database"

    ''' <summary>
    ''' Describes the two search columns, which match the Código and Nombre aliases produced by
    ''' GetSentenciaSelectForFindRecord. CarpetaRegEdit is not used here.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
        Return New List(Of Columna) From
        {
            New Columna With {.Texto = "Código", .Campo = "gusu_cod", .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""},
            New Columna With {.Texto = "Nombre", .Campo = "gusu_nom", .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = ""}
        }
    End Function

    ''' <summary>
    ''' Each parameter name is the column name plus Sufijo, so one command can carry the new values
    ''' without a suffix and the original values with the WHERE suffix without name clashes.
    ''' </summary>
    Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
        With Objeto
            MySqlComando.Parameters.AddWithValue(CamposDatabase.gusu_cod & Sufijo, .Código)
            MySqlComando.Parameters.AddWithValue(CamposDatabase.gusu_nom & Sufijo, .Nombre)
            MySqlComando.Parameters.AddWithValue(CamposDatabase.gusu_pas & Sufijo, .Contraseña)
            MySqlComando.Parameters.AddWithValue(CamposDatabase.gusu_par & Sufijo, .Parámetros)
        End With
    End Sub

    ''' <summary>
    ''' A caller-supplied field list replaces the default. FillRecordFromDataReader reads all four
    ''' columns by name, so a shorter list only suits callers that do not pass the reader to it.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "gusu_cod,gusu_nom,gusu_pas,gusu_par",
                                              Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Comandos.SELECT & ListaCampos & Comandos.FROM & CamposDatabase.Tabla, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "gusu_cod AS Código,gusu_nom AS Nombre", Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Comandos.SELECT & ListaCamposForFindRecord & Comandos.FROM & CamposDatabase.Tabla, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Comandos.SELECTFOREPORTS & CamposDatabase.Tabla, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    Public Shared Function GetSentenciaInsert() As String
        Return Comandos.INSERT & CamposDatabase.Tabla & Comandos.INSERTFROMCSV
    End Function

    ''' <summary>
    ''' DeleteRecord binds this statement with the object's current values, not with
    ''' RegistroOriginal.
    ''' </summary>
    Public Shared Function GetSentenciaDelete() As String
        Return Comandos.DELETE & CamposDatabase.Tabla & Comandos.DELETEFROMCSV
    End Function

    ''' <summary>
    ''' Returns an empty string when all four fields equal the snapshot, and callers treat that as
    ''' nothing to write. Otherwise each changed column appends a name, IGUAL, its parameter and
    ''' UPDATEITEM.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String
        GetSentenciaUpdate = ""
        If Código <> RegistroOriginal.Código OrElse Nombre <> RegistroOriginal.Nombre OrElse
           Contraseña <> RegistroOriginal.Contraseña OrElse Parámetros <> RegistroOriginal.Parámetros Then
            GetSentenciaUpdate = Comandos.UPDATE & CamposDatabase.Tabla & Comandos.SET
            If Código <> RegistroOriginal.Código Then GetSentenciaUpdate &= CamposDatabase.gusu_cod & Comandos.IGUAL & CamposDatabase.gusu_cod & Comandos.UPDATEITEM
            If Nombre <> RegistroOriginal.Nombre Then GetSentenciaUpdate &= CamposDatabase.gusu_nom & Comandos.IGUAL & CamposDatabase.gusu_nom & Comandos.UPDATEITEM
            If Contraseña <> RegistroOriginal.Contraseña Then GetSentenciaUpdate &= CamposDatabase.gusu_pas & Comandos.IGUAL & CamposDatabase.gusu_pas & Comandos.UPDATEITEM
            If Parámetros <> RegistroOriginal.Parámetros Then GetSentenciaUpdate &= CamposDatabase.gusu_par & Comandos.IGUAL & CamposDatabase.gusu_par & Comandos.UPDATEITEM
            ' For example, if only Nombre changed, the statement is UPDATE, the table and SET,
            ' then gusu_nom, IGUAL, gusu_nom and UPDATEITEM with its last character cut off,
            ' followed by STANDARDWHERE.
            GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1) & Comandos.STANDARDWHERE
        End If
    End Function

    ''' <summary>
    ''' Copies every returned row into this instance and re-snapshots after each one, so with
    ''' several rows the last one wins. With no rows, the fields and RegistroOriginal are left
    ''' untouched and 0 is returned.
    ''' </summary>
    Public Function FillRecord(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(Constantes.Mensajes.LeyendoRegistro)
        Dim NoRegistros As Integer = 0

        Dim Sentencia As String = GetSentenciaSelect(, Parámetros)

        Dim Conexión = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySqlCommand(Sentencia, Conexión)
        ZenriTor.Core.Database.Funciones.AgregarValores(Comando, Parámetros)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            Conexión.Open()
            ' With CloseConnection, closing the reader also closes the connection, and the Finally
            ' block still disposes all three objects.
            DataReader = Comando.ExecuteReader(CommandBehavior.CloseConnection)

            While DataReader.Read
                FillRecordFromDataReader(DataReader)
                InicializaRegistro()
                NoRegistros += 1
            End While

        Catch ex As MySqlException
            RaiseEvent EstatusChanged(Constantes.Mensajes.ErrorLeyendoRegistro)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Constantes.Mensajes.ErrorLeyendoRegistro)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then DataReader.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If Conexión IsNot Nothing Then Conexión.Dispose()
        End Try
        RaiseEvent EstatusChanged("")

        Return NoRegistros
    End Function

    ''' <summary>
    ''' A DBNull column is skipped and its field keeps its earlier value. The reader must expose all
    ''' four column names.
    ''' </summary>
    Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
        If Not IsDBNull(DataReader.Item(CamposDatabase.gusu_cod)) Then Me.Código = DataReader.Item(CamposDatabase.gusu_cod)
        If Not IsDBNull(DataReader.Item(CamposDatabase.gusu_nom)) Then Me.Nombre = DataReader.Item(CamposDatabase.gusu_nom)
        If Not IsDBNull(DataReader.Item(CamposDatabase.gusu_pas)) Then Me.Contraseña = DataReader.Item(CamposDatabase.gusu_pas)
        If Not IsDBNull(DataReader.Item(CamposDatabase.gusu_par)) Then Me.Parámetros = DataReader.Item(CamposDatabase.gusu_par)
    End Sub

    ''' <summary>
    ''' Inserts the current values and returns the affected row count. The snapshot is refreshed
    ''' after the commit, so an immediate UpdateRecord finds no changes.
    ''' </summary>
    Public Function AddRecord() As Integer
        RaiseEvent EstatusChanged(Constantes.Mensajes.AlmacenandoRegistro)
        Dim NoRegistros As Integer = 0

        Dim Sentencia As String = ""

        Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            Sentencia = GetSentenciaInsert()
            If Sentencia <> "" Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                NoRegistros = MySqlComando.ExecuteNonQuery()

                MySqlTransacción.Commit()

                InicializaRegistro()
            Else
                ' An empty statement means nothing is inserted, so the transaction is rolled back
                ' and 0 is returned.
                MySqlTransacción.Rollback()
            End If
        Catch ex As MySqlException
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(Constantes.Mensajes.ErrorAlmacenandoRegistro)
            Throw ex
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(Constantes.Mensajes.ErrorAlmacenandoRegistro)
            Throw ex
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged("")

        Return NoRegistros
    End Function

    ''' <summary>
    ''' Returns 0 without writing when GetSentenciaUpdate finds no difference from the snapshot.
    ''' </summary>
    Public Function UpdateRecord() As Integer
        RaiseEvent EstatusChanged(Constantes.Mensajes.AlmacenandoRegistro)
        Dim NoRegistros As Integer = 0

        Dim Sentencia As String = ""

        Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            Sentencia = GetSentenciaUpdate()
            If Sentencia <> "" Then
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                ' The originals are bound first with the WHERE suffix, so the row is found by its
                ' stored key even when Código was edited. The current values then fill the SET
                ' list under the plain names.
                AddParámetros(MySqlComando, RegistroOriginal, Constantes.SufijoParámetrosWhere)
                AddParámetros(MySqlComando, Me)
                NoRegistros = MySqlComando.ExecuteNonQuery()

                MySqlTransacción.Commit()

                ' The snapshot is refreshed only after the commit, so if the write fails the old
                ' baseline stays and a retry builds the same statement.
                InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If

        Catch ex As MySqlException
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(Constantes.Mensajes.ErrorAlmacenandoRegistro)
            Throw ex
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(Constantes.Mensajes.ErrorAlmacenandoRegistro)
            Throw ex
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged("")

        Return NoRegistros
    End Function

    Public Function DeleteRecord() As Integer
        RaiseEvent EstatusChanged(Constantes.Mensajes.EliminandoRegistro)
        Dim NoRegistros As Integer = 0

        Dim Sentencia As String = GetSentenciaDelete()

        If Sentencia <> "" Then

            Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            MySqlComando.Parameters.Clear()
            AddParámetros(MySqlComando, Me)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                NoRegistros = MySqlComando.ExecuteNonQuery()
                MySqlTransacción.Commit()
            Catch ex As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.Mensajes.ErrorEliminandoRegistro)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Constantes.Mensajes.ErrorEliminandoRegistro)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
        End If
        RaiseEvent EstatusChanged("")

        Return NoRegistros
    End Function

#End Region

End Class
End Namespace
