' Holds the column-list constants for the vencfgmov table of sales movement types, in plain,
' aliased, find-record and report forms. The movement fields themselves are inherited from
' Bases.Templates.Movimientos.
Namespace Database.Módulos.Ventas.Configuración.Movimientos
    Public Class Estructura
        Inherits Bases.Templates.Movimientos
        Public Const TableName As String = "vencfgmov"
        Public Const ListaCampos As String = "vcm_cod,vcm_nom,vcm_abr,vcm_tip,vcm_rep"
        Public Const ListaCamposForFindRecord As String = "vcm_cod AS Código,vcm_nom AS Nombre,vcm_abr AS Abreviatura,vcm_tip AS Tipo,vcm_rep AS Reporte"
        ''' <summary>
        ''' Both report lists carry four columns and leave out vcm_rep, unlike the other lists,
        ''' which have five.
        ''' </summary>
        Public Const ListaCamposForReports As String = "vcm_cod AS TipoMovimiento_Código,vcm_nom AS TipoMovimiento_Nombre,vcm_abr AS TipoMovimiento_Abreviatura,vcm_tip AS TipoMovimiento_Tipo"
        ''' <summary>
        ''' The literal token [Alias] marks where a table alias goes and has to be replaced before
        ''' the SQL is used.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias].vcm_cod,[Alias].vcm_nom,[Alias].vcm_abr,[Alias].vcm_tip,[Alias].vcm_rep"
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vcm_cod AS [Alias]_Código,[Alias].vcm_nom AS [Alias]_Nombre,[Alias].vcm_abr AS [Alias]_Abreviatura,[Alias].vcm_tip AS [Alias]_Tipo,[Alias].vcm_rep AS [Alias]_Reporte"
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].vcm_cod AS [Alias]_TipoMovimiento_Código,[Alias].vcm_nom AS [Alias]_TipoMovimiento_Nombre,[Alias].vcm_abr AS [Alias]_TipoMovimiento_Abreviatura,[Alias].vcm_tip AS [Alias]_TipoMovimiento_Tipo"
    End Class
End Namespace
