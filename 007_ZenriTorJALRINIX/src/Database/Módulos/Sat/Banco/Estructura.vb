' Defines the table name and the column lists used to query the Sat.Banco table in plain,
' search-grid, report and alias-qualified forms. It also holds the Código and Nombre properties
' that Registro inherits as its data fields.
Namespace Database.Módulos.Sat.Banco
    Public Class Estructura

#Region "TableName"
        Public Const TableName As String = "satban"
#End Region

#Region "ListaCampos"
        Public Const ListaCampos As String = "sban_cod,sban_nom"
#End Region

#Region "ListaCamposForFindRecord"
        ''' <summary>
        ''' These aliases set the column names of the DataTable returned by
        ''' Colección.FillRecordsForFindRecord.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "sban_cod AS Código,sban_nom AS Nombre"
#End Region

#Region "ListaCamposForReports"
        Public Const ListaCamposForReports As String = "sban_cod AS SATBanco_Código,sban_nom AS SATBanco_Nombre"
#End Region

#Region "ListaCamposWithAlias"
        ''' <summary>
        ''' The WithAlias variants repeat the lists with the literal text [Alias] as column
        ''' qualifier and as prefix of each result alias.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].sban_cod,[Alias].sban_nom"
#End Region

#Region "ListaCamposForFindRecordWithAlias"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].sban_cod AS [Alias]_Código,[Alias].sban_nom AS [Alias]_Nombre"
#End Region

#Region "ListaCamposForReportsWithAlias"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].sban_cod AS [Alias]_SATBanco_Código,[Alias].sban_nom AS [Alias]_SATBanco_Nombre"
#End Region

#Region "Campos"

#Region "Código"
        Private _Código As String
        Public Property Código As String
            Get
                Return _Código
            End Get
            Set(value As String)
                _Código = value
            End Set
        End Property
#End Region

#Region "Nombre"
        Private _Nombre As String
        Public Property Nombre As String
            Get
                Return _Nombre
            End Get
            Set(value As String)
                _Nombre = value
            End Set
        End Property
#End Region

#End Region

    End Class
End Namespace
