' Describes the reportes table and loads its rows from MySQL. Estructura holds the column-list
' constants and one property per column. Colección runs a SELECT built by Registro, using the
' connection string from EstructuraGlobal. It either fills itself with one Registro per row or
' hands back a DataTable for a find-record grid. Each load raises EstatusChanged before the query,
' on failure and on success.
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Comunes.Reportes

  Public Class Estructura

    Public Const TableName As String = "reportes"

    ''' <summary>
    ''' The full lists name all seven columns. Each Small variant drops rep_rep and rep_sql_per and
    ''' keeps the first five.
    ''' </summary>
    Public Const ListaCampos As String = "rep_cod,rep_mod,rep_tip,rep_nom,rep_des,rep_rep,rep_sql_per"
    Public Const ListaCamposSmall As String = "rep_cod,rep_mod,rep_tip,rep_nom,rep_des"
    ''' <summary>
    ''' The ForFindRecord lists rename columns to Spanish captions, such as rep_nom becoming Nombre.
    ''' The ForReports lists prefix each caption with Reporte_, so rep_nom becomes Reporte_Nombre.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "rep_cod AS Código,rep_mod AS Módulo,rep_tip AS Tipo,rep_nom AS Nombre,rep_des AS Descripción,rep_rep AS Reporte,rep_sql_per as SQLPersonalizado"
    Public Const ListaCamposForFindRecordSmall As String = "rep_cod AS Código,rep_mod AS Módulo,rep_tip AS Tipo,rep_nom AS Nombre,rep_des AS Descripción"
    Public Const ListaCamposForReports As String = "rep_cod AS Reporte_Código,rep_mod AS Reporte_Módulo,rep_tip AS Reporte_Tipo,rep_nom AS Reporte_Nombre,rep_des AS Reporte_Descripción,rep_rep AS Reporte_Reporte,rep_sql_per as Reporte_SQLPersonalizado"
    Public Const ListaCamposForReportsSmall As String = "rep_cod AS Reporte_Código,rep_mod AS Reporte_Módulo,rep_tip AS Reporte_Tipo,rep_nom AS Reporte_Nombre,rep_des AS Reporte_Descripción"

    ''' <summary>
    ''' These lists carry the literal token [Alias] before each column and inside each result name.
    ''' They are not valid SQL until a caller replaces that token.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].rep_cod,[Alias].rep_mod,[Alias].rep_tip,[Alias].rep_nom,[Alias].rep_des,[Alias].rep_rep,[Alias].rep_sql_per"
    Public Const ListaCamposWithAliasSmall As String = "[Alias].rep_cod,[Alias].rep_mod,[Alias].rep_tip,[Alias].rep_nom,[Alias].rep_des"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].rep_cod AS [Alias]_Código,[Alias].rep_mod AS [Alias]_Módulo,[Alias].rep_tip AS [Alias]_Tipo,[Alias].rep_nom AS [Alias]_Nombre,[Alias].rep_des AS [Alias]_Descripción,[Alias].rep_rep AS [Alias]_Reporte,[Alias].rep_sql_per as [Alias]_SQLPersonalizado"
    Public Const ListaCamposForFindRecordWithAliasSmall As String = "[Alias].rep_cod AS [Alias]_Código,[Alias].rep_mod AS [Alias]_Módulo,[Alias].rep_tip AS [Alias]_Tipo,[Alias].rep_nom AS [Alias]_Nombre,[Alias].rep_des AS [Alias]_Descripción"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].rep_cod AS [Alias]_Reporte_Código,[Alias].rep_mod AS [Alias]_Reporte_Módulo,[Alias].rep_tip AS [Alias]_Reporte_Tipo,[Alias].rep_nom AS [Alias]_Reporte_Nombre,[Alias].rep_des AS [Alias]_Reporte_Descripción,[Alias].rep_rep AS [Alias]_Reporte_Reporte,[Alias].rep_sql_per as [Alias]_Reporte_SQLPersonalizado"
    Public Const ListaCamposForReportsWithAliasSmall As String = "[Alias].rep_cod AS [Alias]_Reporte_Código,[Alias].rep_mod AS [Alias]_Reporte_Módulo,[Alias].rep_tip AS [Alias]_Reporte_Tipo,[Alias].rep_nom AS [Alias]_Reporte_Nombre,[Alias].rep_des AS [Alias]_Reporte_Descripción"

    ''' <summary>
    ''' One property per column of ListaCampos, in the same order.
    ''' </summary>
    Public Property Código() As Integer
    Public Property Módulo() As String
    Public Property Tipo() As Short
    Public Property Nombre() As String
    Public Property Descripción() As String
    Public Property Reporte() As String
    Public Property SQLPersonalizado() As String

  End Class

  ''' <summary>
  ''' Each element is a Registro, filled only by FillRecords.
  ''' </summary>
  Public Class Colección : Inherits List(Of Registro)

    ''' <summary>
    ''' Raised with a status message when a load starts, when it fails and when it succeeds.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Returns the number of rows loaded, which equals Me.Count after a successful read.
    ''' FullRecords and Parámetros are passed on to Registro.GetSentenciaSelect to shape the query.
    ''' </summary>
    Public Function FillRecords(ByVal FullRecords As Boolean, Optional ByVal Parámetros As Parámetros = Nothing) As Integer

      RaiseEvent EstatusChanged(JALRINIX.Módulos.Constantes.MensajeEstableciendoEstructuraColección)

      FillRecords = 0

      ' Clearing happens before the query runs. If reading fails partway, the list keeps only the
      ' rows added so far.
      Me.Clear()
      Dim mCommandText As String = Registro.GetSentenciaSelect(FullRecords, JALRINIX.Módulos.Constantes.ModoSentenciaAll, Parámetros)

      Dim mMySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim mMySqlCommand As New MySqlCommand(mCommandText, mMySqlConnection)
      Dim dr As MySqlDataReader = Nothing

      Try
        mMySqlConnection.Open()
        ' CommandBehavior.CloseConnection closes the connection as soon as the reader is closed in
        ' Finally.
        dr = mMySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
        Do While dr.Read()
          Dim Objeto As New Registro
          ' The Registro is filled from the current row and then initialised before it joins the
          ' list.
          Objeto.FillRecordFromDataReader(dr)
          Objeto.InicializaRegistro()
          Me.Add(Objeto)
        Loop
        FillRecords = Me.Count
      Catch mMySqlException As MySqlException
        RaiseEvent EstatusChanged(JALRINIX.Módulos.Constantes.MensajeExcepcionFillRecords)
        ' The caller still receives the exception, but only after the failure status has been
        ' raised.
        Throw mMySqlException
      Catch Exception As Exception
        RaiseEvent EstatusChanged(JALRINIX.Módulos.Constantes.MensajeExcepcionFillRecords)
        Throw Exception
      Finally
        ' Each object is checked before cleanup, because dr stays Nothing if Open or ExecuteReader
        ' throws.
        If dr IsNot Nothing Then
          dr.Close()
        End If
        If mMySqlCommand IsNot Nothing Then
          mMySqlCommand.Dispose()
        End If
        If mMySqlConnection IsNot Nothing Then
          mMySqlConnection.Dispose()
        End If
      End Try

      ' Reached only when no exception occurred, since both Catch blocks rethrow.
      RaiseEvent EstatusChanged(JALRINIX.Módulos.Constantes.MensajeEstructuraColeccionEstablecida)

    End Function

    ''' <summary>
    ''' Leaves this list untouched. The query comes from Registro.GetSentenciaSelectForFindRecord
    ''' and its rows go straight into a new DataTable.
    ''' </summary>
    Public Function FillRecordsForFindRecord(ByVal FullRecords As Boolean, Optional ByVal Parámetros As Parámetros = Nothing) As DataTable

      RaiseEvent EstatusChanged(JALRINIX.Módulos.Constantes.MensajeEstableciendoEstructuraColección)

      Dim mDataTable As New DataTable
      Dim mCommandText As String = Registro.GetSentenciaSelectForFindRecord(FullRecords, Parámetros)

      Dim mMySqlConnection As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
      Dim mMySqlCommand As New MySqlCommand(mCommandText, mMySqlConnection)
      Dim dr As MySqlDataReader = Nothing

      Try
        mMySqlConnection.Open()
        dr = mMySqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
        ' DataTable.Load reads every row and builds the columns from the reader's result names.
        mDataTable.Load(dr)
      Catch mMySqlException As MySqlException
        RaiseEvent EstatusChanged(JALRINIX.Módulos.Constantes.MensajeExcepcionFillRecords)
        Throw mMySqlException
      Catch Exception As Exception
        RaiseEvent EstatusChanged(JALRINIX.Módulos.Constantes.MensajeExcepcionFillRecords)
        Throw Exception
      Finally
        If dr IsNot Nothing Then
          dr.Close()
        End If
        If mMySqlCommand IsNot Nothing Then
          mMySqlCommand.Dispose()
        End If
        If mMySqlConnection IsNot Nothing Then
          mMySqlConnection.Dispose()
        End If
      End Try

      RaiseEvent EstatusChanged(JALRINIX.Módulos.Constantes.MensajeEstructuraColeccionEstablecida)

      ' On success the table is returned, and it is empty if the query matched no rows.
      Return mDataTable

    End Function

  End Class

End Namespace
