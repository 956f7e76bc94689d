' Describes the venren table of sales document lines: column lists used when SQL is built, plus
' one property per column. ListaCampos feeds Colección.FillRecords and ListaCamposForFindRecord
' feeds FillRecordsForFindRecord. The ForReports lists prefix result names with Renglón_, and the
' WithAlias lists repeat their plain counterparts with an [Alias] token.
Namespace Database.Módulos.Ventas.Documentos.Renglones
Public Class Estructura
    Public Const TableName As String = "venren"
    ''' <summary>
    ''' Nineteen columns, in the same order as the properties below.
    ''' </summary>
    Public Const ListaCampos As String = "vren_suc,vren_tip,vren_fol,vren_cli,vren_ren,vren_can,vren_uni,vren_art,vren_des,vren_sub_uni,vren_imp_uni,vren_sub_tot,vren_dsc,vren_imp_tot,vren_tot,vren_isr_ret,vren_iva_ret,vren_cos_uni,vren_cos_tot"
    ''' <summary>
    ''' Seventeen columns: vren_cos_uni and vren_cos_tot are left out, and vren_tot comes after the
    ''' withholding columns rather than before them.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "vren_suc AS Sucursal,vren_tip AS Tipo,vren_fol AS Folio,vren_cli AS Cliente,vren_ren AS Renglón,vren_can AS Cantidad,vren_uni AS Unidad,vren_art AS Artículo,vren_des AS Descripción,vren_sub_uni AS SubTotalUnitario,vren_imp_uni AS ImpuestoUnitario,vren_sub_tot AS SubTotalTotal,vren_dsc AS Descuento,vren_imp_tot AS ImpuestoTotal,vren_isr_ret AS ISRRetenido,vren_iva_ret AS IVARetenido,vren_tot AS Total"
    ''' <summary>
    ''' Fourteen columns; the key columns vren_suc, vren_tip, vren_fol, vren_cli and vren_art are
    ''' left out.
    ''' </summary>
    Public Const ListaCamposForReports As String = "vren_ren AS Renglón_Renglón,vren_can AS Renglón_Cantidad,vren_uni AS Renglón_Unidad,vren_des AS Renglón_Descripción,vren_sub_uni AS Renglón_SubTotalUnitario,vren_imp_uni AS Renglón_ImpuestoUnitario,vren_sub_tot AS Renglón_SubTotalTotal,vren_dsc AS Renglón_Descuento,vren_imp_tot AS Renglón_ImpuestoTotal,vren_tot AS Renglón_Total,vren_isr_ret AS Renglón_ISRRetenido,vren_iva_ret AS Renglón_IVARetenido,vren_cos_uni AS Renglón_CostoUnitario,vren_cos_tot AS Renglón_CostoTotal"

    ''' <summary>
    ''' Each entry repeats the literal token [Alias], both as the column qualifier and, in the named
    ''' lists, as the prefix of the result name, e.g. [Alias]_Folio, so every occurrence must be
    ''' replaced with the same text.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].vren_suc,[Alias].vren_tip,[Alias].vren_fol,[Alias].vren_cli,[Alias].vren_ren,[Alias].vren_can,[Alias].vren_uni,[Alias].vren_art,[Alias].vren_des,[Alias].vren_sub_uni,[Alias].vren_imp_uni,[Alias].vren_sub_tot,[Alias].vren_dsc,[Alias].vren_imp_tot,[Alias].vren_tot,[Alias].vren_isr_ret,[Alias].vren_iva_ret,[Alias].vren_cos_uni,[Alias].vren_cos_tot"
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vren_suc AS [Alias]_Sucursal,[Alias].vren_tip AS [Alias]_Tipo,[Alias].vren_fol AS [Alias]_Folio,[Alias].vren_cli AS [Alias]_Cliente,[Alias].vren_ren AS [Alias]_Renglón,[Alias].vren_can AS [Alias]_Cantidad,[Alias].vren_uni AS [Alias]_Unidad,[Alias].vren_art AS [Alias]_Artículo,[Alias].vren_des AS [Alias]_Descripción,[Alias].vren_sub_uni AS [Alias]_SubTotalUnitario,[Alias].vren_imp_uni AS [Alias]_ImpuestoUnitario,[Alias].vren_sub_tot AS [Alias]_SubTotalTotal,[Alias].vren_dsc AS [Alias]_Descuento,[Alias].vren_imp_tot AS [Alias]_ImpuestoTotal,[Alias].vren_isr_ret AS [Alias]_ISRRetenido,[Alias].vren_iva_ret AS [Alias]_IVARetenido,[Alias].vren_tot AS [Alias]_Total"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].vren_ren AS [Alias]_Renglón_Renglón,[Alias].vren_can AS [Alias]_Renglón_Cantidad,[Alias].vren_uni AS [Alias]_Renglón_Unidad,[Alias].vren_des AS [Alias]_Renglón_Descripción,[Alias].vren_sub_uni AS [Alias]_Renglón_SubTotalUnitario,[Alias].vren_imp_uni AS [Alias]_Renglón_ImpuestoUnitario,[Alias].vren_sub_tot AS [Alias]_Renglón_SubTotalTotal,[Alias].vren_dsc AS [Alias]_Renglón_Descuento,[Alias].vren_imp_tot AS [Alias]_Renglón_ImpuestoTotal,[Alias].vren_tot AS [Alias]_Renglón_Total,[Alias].vren_isr_ret AS [Alias]_Renglón_ISRRetenido,[Alias].vren_iva_ret AS [Alias]_Renglón_IVARetenido,[Alias].vren_cos_uni AS [Alias]_Renglón_CostoUnitario,[Alias].vren_cos_tot AS [Alias]_Renglón_CostoTotal"

    Public Property Sucursal As String
    Public Property Tipo As Short
    Public Property Folio As String
    Public Property Cliente As String
    Public Property Renglón As Integer
    Public Property Cantidad As Decimal
    Public Property Unidad As String
    ''' <summary>
    ''' Unlike the other properties, the vren_art column maps to a whole article record rather than
    ''' a plain value.
    ''' </summary>
    Public Property Artículo As Inventarios.Artículos.Registro
    Public Property Descripción As String
    Public Property SubTotalUnitario As Decimal
    Public Property ImpuestoUnitario As Decimal
    Public Property SubTotalTotal As Decimal
    Public Property Descuento As Decimal
    Public Property ImpuestoTotal As Decimal
    Public Property Total As Decimal
    Public Property ISRRetenido As Decimal
    Public Property IVARetenido As Decimal
    Public Property CostoUnitario As Decimal
    Public Property CostoTotal As Decimal
End Class
End Namespace
