' Gives data access for a MySQL point-of-sale table that holds named entries per branch and
' register. Colección fills itself with Registro objects or returns a search DataTable, following
' the same open, read, close and status-event order as the other modules. Estructura gives the
' table name, column lists and four text fields.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.JALRINIX.Database.Módulos.Generales

Namespace Database.Módulos.PuntoDeVenta.Temporales
    ''' <summary>
    ''' A list of Registro objects that reloads from the database. EstatusChanged reports reading,
    ''' error or an empty string when done.
    ''' </summary>
    Public Class Colección : Inherits List(Of Registro)
        Public Event EstatusChanged(ByVal Estatus As String)
        ''' <summary>
        ''' Clears first, adds one snapshotted Registro per row and returns Count. If an exception
        ''' is rethrown, the rows read before the failure stay in the list.
        ''' </summary>
        Public Function FillRecords(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            FillRecords = 0
            RaiseEvent EstatusChanged(My.Resources.Leyendo)
            Clear()
            Dim Comando = Registro.GetSentenciaSelect(My.Resources._pvtem, Parámetros)
            Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Comando, Conexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                Conexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                While DataReader.Read
                    Dim Objeto As New Registro()
                    Objeto.FillRecordFromDataReader(DataReader)
                    Objeto.InicializaRegistro()
                    Add(Objeto)
                End While
                FillRecords = Count
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Cadena_Vacía)
        End Function
        ''' <summary>
        ''' Returns the search rows as a DataTable whose columns use the find-record aliases. It is
        ''' empty but not Nothing when nothing matches.
        ''' </summary>
        Public Function FillRecordsForFindRecord(Optional ByVal Parámetros As Parámetros = Nothing) As DataTable
            RaiseEvent EstatusChanged(My.Resources.Leyendo)
            FillRecordsForFindRecord = New DataTable
            Dim Comando = Registro.GetSentenciaSelectForFindRecord(My.Resources._pvtem2, Parámetros)
            Dim Conexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Comando, Conexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                Conexión.Open()
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                FillRecordsForFindRecord.Load(DataReader)
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(My.Resources.ErrorAlLeer)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then
                    DataReader.Close()
                End If
                If MySqlComando IsNot Nothing Then
                    MySqlComando.Dispose()
                End If
                If Conexión IsNot Nothing Then Conexión.Dispose()
            End Try
            RaiseEvent EstatusChanged(My.Resources.Cadena_Vacía)
        End Function
    End Class
    ''' <summary>
    ''' Unlike the cash table, Sucursal is plain text here rather than a nested branch record. All
    ''' four fields are strings.
    ''' </summary>
    Public Class Estructura
        Public Const TableName As String = "pvtatem"
        Public Const ListaCampos As String = "pvtem_suc,pvtem_caj,pvtem_nom,pvtem_inf"
        ''' <summary>
        ''' The search list leaves out pvtem_inf, so search results show only branch, register and
        ''' name.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "pvtem_suc AS Sucursal,pvtem_caj AS Caja,pvtem_nom AS Nombre"
        ''' <summary>
        ''' Report aliases carry a Temporales_ prefix to keep them unique when combined with other
        ''' tables.
        ''' </summary>
        Public Const ListaCamposForReports As String = "pvtem_suc AS Temporales_Sucursal,pvtem_caj AS Temporales_Caja,pvtem_nom AS Temporales_Nombre,pvtem_inf AS Temporales_Información"
        ''' <summary>
        ''' These variants contain the literal token [Alias] in place of a table qualifier, which
        ''' must be replaced before the text is valid SQL.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].pvtem_suc,[Alias].pvtem_caj,[Alias].pvtem_nom,[Alias].pvtem_inf"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].pvtem_suc AS [Alias]_Sucursal,[Alias].pvtem_caj AS [Alias]_Caja,[Alias].pvtem_nom AS [Alias]_Nombre"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].pvtem_suc AS [Alias]_Temporales_Sucursal,[Alias].pvtem_caj AS [Alias]_Temporales_Caja,[Alias].pvtem_nom AS [Alias]_Temporales_Nombre,[Alias].pvtem_inf AS [Alias]_Temporales_Información"
#Region "Campos de la tabla"
        '00. Sucursal
        Public Property Sucursal() As String
        '01. Caja
        Public Property Caja() As String
        '02. Nombre
        Public Property Nombre() As String
        '03. Información
        Public Property Información() As String
#End Region
    End Class
End Namespace
