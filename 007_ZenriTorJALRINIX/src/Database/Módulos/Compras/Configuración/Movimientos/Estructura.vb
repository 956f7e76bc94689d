' Supplies the comcfgmov table name and its column lists as constants for building SELECT text,
' while the record fields themselves come from the inherited Movimientos template.
Namespace Database.Módulos.Compras.Configuración.Movimientos
Public Class Estructura
    Inherits JALRINIX.Bases.Templates.Movimientos

    Public Const TableName As String = "comcfgmov"

    'Utilizados para procedimientos de select
    Public Const ListaCampos As String = "ccm_cod,ccm_nom,ccm_abr,ccm_tip,ccm_rep"
    ''' <summary>
    ''' The find-record list renames each column to its field name; the report list adds the
    ''' TipoMovimiento_ prefix and leaves out ccm_rep.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "ccm_cod AS Código,ccm_nom AS Nombre,ccm_abr AS Abreviatura,ccm_tip AS Tipo,ccm_rep AS Reporte"
    Public Const ListaCamposForReports As String = "ccm_cod AS TipoMovimiento_Código,ccm_nom AS TipoMovimiento_Nombre,ccm_abr AS TipoMovimiento_Abreviatura,ccm_tip AS TipoMovimiento_Tipo"

    'Utilizados para crear consultas SQL complejas
    Public Const ListaCamposWithAlias As String = "[Alias].ccm_cod,[Alias].ccm_nom,[Alias].ccm_abr,[Alias].ccm_tip,[Alias].ccm_rep"
    ''' <summary>
    ''' The [Alias] token marks where a caller's table alias goes, so the same columns can appear in
    ''' a joined query under distinct names.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].ccm_cod AS [Alias]_Código,[Alias].ccm_nom AS [Alias]_Nombre,[Alias].ccm_abr AS [Alias]_Abreviatura,[Alias].ccm_tip AS [Alias]_Tipo,[Alias].ccm_rep AS [Alias]_Reporte"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].ccm_cod AS [Alias]_TipoMovimiento_Código,[Alias].ccm_nom AS [Alias]_TipoMovimiento_Nombre,[Alias].ccm_abr AS [Alias]_TipoMovimiento_Abreviatura,[Alias].ccm_tip AS [Alias]_TipoMovimiento_Tipo"

End Class
End Namespace
