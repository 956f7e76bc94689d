' Describes the dashboards table: its name, ready-made column lists for SELECT statements, and one
' property per column to hold a row's values. The lists come in variants for plain selection,
' find-record grids with readable headings, reports, and aliased joins. Each variant has a Small
' form that drops das_rep and das_sql_per. The seven properties follow the column order of
' ListaCampos and only store and return their backing fields.
Namespace Database.Módulos.Comunes.Dashboards
Public Class Estructura
    Public Const TableName As String = "dashboards"

    ''' <summary>
    ''' The columns are listed in the same order as the properties below, from das_cod for Código
    ''' through das_sql_per for SQLPersonalizado.
    ''' </summary>
    Public Const ListaCampos As String = "das_cod,das_mod,das_tip,das_nom,das_des,das_rep,das_sql_per"
    ''' <summary>
    ''' Same as ListaCampos without its last two columns, das_rep and das_sql_per.
    ''' </summary>
    Public Const ListaCamposSmall As String = "das_cod,das_mod,das_tip,das_nom,das_des"
    ''' <summary>
    ''' The AS names give the result columns Spanish headings, so a DataTable loaded with this list
    ''' has columns such as Código and Nombre. The lowercase as on the last column works the same in
    ''' MySQL.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "das_cod AS Código,das_mod AS Módulo,das_tip AS Tipo,das_nom AS Nombre,das_des AS Descripción,das_rep AS Reporte,das_sql_per as SQLPersonalizado"
    Public Const ListaCamposForFindRecordSmall As String = "das_cod AS Código,das_mod AS Módulo,das_tip AS Tipo,das_nom AS Nombre,das_des AS Descripción"
    ''' <summary>
    ''' Prefixing every heading with Dashboard_ keeps these names distinct when they share a result
    ''' with other tables' columns.
    ''' </summary>
    Public Const ListaCamposForReports As String = "das_cod AS Dashboard_Código,das_mod AS Dashboard_Módulo,das_tip AS Dashboard_Tipo,das_nom AS Dashboard_Nombre,das_des AS Dashboard_Descripción,das_rep AS Dashboard_Reporte,das_sql_per as Dashboard_SQLPersonalizado"
    Public Const ListaCamposForReportsSmall As String = "das_cod AS Dashboard_Código,das_mod AS Dashboard_Módulo,das_tip AS Dashboard_Tipo,das_nom AS Dashboard_Nombre,das_des AS Dashboard_Descripción"
    ''' <summary>
    ''' [Alias] is literal text in these strings, so they are not valid SQL until every occurrence
    ''' is replaced. With alias d, [Alias].das_cod becomes d.das_cod.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].das_cod,[Alias].das_mod,[Alias].das_tip,[Alias].das_nom,[Alias].das_des,[Alias].das_rep,[Alias].das_sql_per"
    Public Const ListaCamposWithAliasSmall As String = "[Alias].das_cod,[Alias].das_mod,[Alias].das_tip,[Alias].das_nom,[Alias].das_des"
    ''' <summary>
    ''' Here [Alias] also appears inside the result name. With alias d, [Alias].das_cod AS
    ''' [Alias]_Código becomes d.das_cod AS d_Código.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].das_cod AS [Alias]_Código,[Alias].das_mod AS [Alias]_Módulo,[Alias].das_tip AS [Alias]_Tipo,[Alias].das_nom AS [Alias]_Nombre,[Alias].das_des AS [Alias]_Descripción,[Alias].das_rep AS [Alias]_Reporte,[Alias].das_sql_per as [Alias]_SQLPersonalizado"
    Public Const ListaCamposForFindRecordWithAliasSmall As String = "[Alias].das_cod AS [Alias]_Código,[Alias].das_mod AS [Alias]_Módulo,[Alias].das_tip AS [Alias]_Tipo,[Alias].das_nom AS [Alias]_Nombre,[Alias].das_des AS [Alias]_Descripción"
    ''' <summary>
    ''' This list combines both prefixes, so alias d gives names such as d_Dashboard_Código and
    ''' d_Dashboard_Reporte.
    ''' </summary>
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].das_cod AS [Alias]_Dashboard_Código,[Alias].das_mod AS [Alias]_Dashboard_Módulo,[Alias].das_tip AS [Alias]_Dashboard_Tipo,[Alias].das_nom AS [Alias]_Dashboard_Nombre,[Alias].das_des AS [Alias]_Dashboard_Descripción,[Alias].das_rep AS [Alias]_Dashboard_Reporte,[Alias].das_sql_per as [Alias]_Dashboard_SQLPersonalizado"
    Public Const ListaCamposForReportsWithAliasSmall As String = "[Alias].das_cod AS [Alias]_Dashboard_Código,[Alias].das_mod AS [Alias]_Dashboard_Módulo,[Alias].das_tip AS [Alias]_Dashboard_Tipo,[Alias].das_nom AS [Alias]_Dashboard_Nombre,[Alias].das_des AS [Alias]_Dashboard_Descripción"

    'Propiedades de la base de datos
    Private _Código As Integer
    Private _Módulo As String
    ''' <summary>
    ''' Short holds only -32768 to 32767, so a das_tip value outside that range does not fit here.
    ''' </summary>
    Private _Tipo As Short
    Private _Nombre As String
    Private _Descripción As String
    Private _Reporte As String
    ''' <summary>
    ''' Holds the das_sql_per text. The find-record and report lists expose it under a
    ''' SQLPersonalizado heading.
    ''' </summary>
    Private _SQLPersonalizado As String

    ''' <summary>
    ''' Each property below passes straight through to its backing field, with no validation and no
    ''' change notification.
    ''' </summary>
    Public Property Código As Integer
        Get
            Return _Código
        End Get
        Set(value As Integer)
            _Código = value
        End Set
    End Property

    Public Property Módulo As String
        Get
            Return _Módulo
        End Get
        Set(value As String)
            _Módulo = value
        End Set
    End Property

    Public Property Tipo As Short
        Get
            Return _Tipo
        End Get
        Set(value As Short)
            _Tipo = value
        End Set
    End Property

    Public Property Nombre As String
        Get
            Return _Nombre
        End Get
        Set(value As String)
            _Nombre = value
        End Set
    End Property

    Public Property Descripción As String
        Get
            Return _Descripción
        End Get
        Set(value As String)
            _Descripción = value
        End Set
    End Property

    Public Property Reporte As String
        Get
            Return _Reporte
        End Get
        Set(value As String)
            _Reporte = value
        End Set
    End Property

    Public Property SQLPersonalizado As String
        Get
            Return _SQLPersonalizado
        End Get
        Set(value As String)
            _SQLPersonalizado = value
        End Set
    End Property

End Class
End Namespace
