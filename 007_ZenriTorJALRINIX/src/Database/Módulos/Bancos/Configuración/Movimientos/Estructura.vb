' Declares the table name and the column lists used to query bank movement types. There are lists
' for plain selects, lookup grids and reports, each with and without a table alias.
Namespace Database.Módulos.Bancos.Configuración.Movimientos
    Public Class Estructura : Inherits Bases.Templates.Movimientos
        Public Const TableName As String = "bancfgmov"

        Public Const ListaCampos As String = "bcm_cod,bcm_nom,bcm_abr,bcm_tip,bcm_rep"
        Public Const ListaCamposForFindRecord As String = "bcm_cod AS Código,bcm_nom AS Nombre,bcm_abr AS Abreviatura,bcm_tip AS Tipo,bcm_rep AS Reporte"
        Public Const ListaCamposForReports As String = "bcm_cod AS TipoMovimiento_Código,bcm_nom AS TipoMovimiento_Nombre,bcm_abr AS TipoMovimiento_Abreviatura,bcm_tip AS TipoMovimiento_Tipo"
        ''' <summary>
        ''' The WithAlias variants use the literal token [Alias] as the column prefix and as the
        ''' start of each result name; the report lists leave out the bcm_rep column.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].bcm_cod,[Alias].bcm_nom,[Alias].bcm_abr,[Alias].bcm_tip,[Alias].bcm_rep"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].bcm_cod AS [Alias]_Código,[Alias].bcm_nom AS [Alias]_Nombre,[Alias].bcm_abr AS [Alias]_Abreviatura,[Alias].bcm_tip AS [Alias]_Tipo,[Alias].bcm_rep AS [Alias]_Reporte"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].bcm_cod AS [Alias]_TipoMovimiento_Código,[Alias].bcm_nom AS [Alias]_TipoMovimiento_Nombre,[Alias].bcm_abr AS [Alias]_TipoMovimiento_Abreviatura,[Alias].bcm_tip AS [Alias]_TipoMovimiento_Tipo"

        Public Sub New()

        End Sub
    End Class
End Namespace
