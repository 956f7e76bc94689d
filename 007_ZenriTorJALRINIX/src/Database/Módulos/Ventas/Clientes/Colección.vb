' Loads client rows from MySQL either into this list as Registro objects or into a DataTable for
' search screens. Both methods get their SELECT text from Registro's shared statement builders and
' open a new connection from the global connection string. They read through a data reader and
' release reader, command and connection in Finally. EstatusChanged reports progress: a searching
' text at the start, an error text just before rethrowing, and a ready text only once the load has
' finished.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos
Namespace Database.Módulos.Ventas.Clientes
Public Class Colección
    Inherits List(Of Registro)
#Region "Delegados, Eventos y Manejadores"
    Public Delegate Sub EstatusChangedEventHandler(ByVal Estatus As String)
    Public Event EstatusChanged As EstatusChangedEventHandler
#End Region
#Region "Constructores"
#End Region
#Region "Propiedades"
#End Region
#Region "Métodos Generadores de Instrucciones SQL"
#End Region
#Region "Métodos Públicos"
    ''' <summary>
    ''' Replaces the list's contents with every row the SELECT returns and returns the new count.
    ''' FillEspeciales adds one more query per record, so 50 clients mean 50 extra lookups.
    ''' </summary>
    Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing,
                                Optional ByVal FillEspeciales As Boolean = False) As Integer
        RaiseEvent EstatusChanged(Textos.Buscando_Registros)
        Dim RegistrosAfectados As Integer = 0
        ' Clearing comes before the query, so after a failure the list holds only the rows read
        ' before the error.
        Me.Clear()
        Dim Sentencia As String = Registro.GetSentenciaSelect(Textos.TipoLista_Normal, Parámetros)
        Dim Conexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySqlCommand(Sentencia, Conexión)
        Dim Lector As MySqlDataReader = Nothing
        Try
            Conexión.Open()
            ' CloseConnection ties the connection to the reader, so closing the reader in Finally
            ' also closes the connection.
            Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)
            While Lector.Read
                Dim Registro As New Registro
                Registro.FillRecordFromDataReader(Lector)
                Registro.InicializaRegistro()
                Me.Add(Registro)
            End While
            If FillEspeciales Then
                For Each Registro As Registro In Me
                    ' Each record's ParámetrosEspeciales must already exist. The filter pairs the
                    ' VENCLI module code with the client code, escaped so a quote inside Código
                    ' cannot end the literal, and LIMIT1 keeps the result to one row.
                    Registro.ParámetrosEspeciales.FillRecord(New Parámetros With {.Where = Textos.vmod_cod & "='" & Global.ZenriTor.JALRINIX.Módulos.Aplicaciones.AplicacionesEnum.VENCLI.ToString & "'" _
                                                             & " " & Textos.AND & " " & Textos.vcli_cod & "='" & MySqlHelper.EscapeString(Registro.Código) & "'" _
                                                             & " " & Textos.LIMIT1})
                Next
            End If
            RegistrosAfectados = MyBase.Count
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(Textos.Buscando_Ocurrió_Un_Error)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Textos.Buscando_Ocurrió_Un_Error)
            Throw ex
        Finally
            If Lector IsNot Nothing Then Lector.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If Conexión IsNot Nothing Then Conexión.Dispose()
        End Try
        ' This line is skipped whenever an exception escapes, so the ready status follows only a
        ' completed load.
        RaiseEvent EstatusChanged(Textos.ListoParaBuscar)
        Return RegistrosAfectados
    End Function
    Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing,
                                             Optional ByVal TodasLasSucursales As Boolean = False) As DataTable
        RaiseEvent EstatusChanged(Textos.Buscando_Registros)
        Dim Tabla As New DataTable
        ' TodasLasSucursales is only passed through to the statement builder. The list itself is
        ' left untouched, and the table's columns are whatever that SELECT returns.
        Dim Sentencia = Registro.GetSentenciaSelectForFindRecord(Textos.TipoLista_Normal, Parámetros, TodasLasSucursales)
        Dim Conexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySqlCommand(Sentencia, Conexión)
        Dim Lector As MySqlDataReader = Nothing
        Try
            Conexión.Open()
            Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)
            Tabla.Load(Lector)
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(Textos.Buscando_Ocurrió_Un_Error)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Textos.Buscando_Ocurrió_Un_Error)
            Throw ex
        Finally
            If Lector IsNot Nothing Then Lector.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If Conexión IsNot Nothing Then Conexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(Textos.ListoParaBuscar)
        Return Tabla
    End Function
#End Region
End Class
End Namespace
