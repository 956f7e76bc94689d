Namespace Database.Módulos.Compras.Documentos.Renglones

    ''' <summary>Columnas de comren que nombra Registro y piezas de su SELECT.</summary>
    Partial Public Class Registro
        Public Const NombreColumnSucursal As String = "cren_suc"
        Public Const NombreColumnTipo As String = "cren_tip"
        Public Const NombreColumnFolio As String = "cren_fol"
        Public Const NombreColumnProveedor As String = "cren_pro"
        Public Const NombreColumnRenglón As String = "cren_ren"
        Public Const NombreColumnCantidad As String = "cren_can"
        Public Const NombreColumnUnidad As String = "cren_uni"
        Public Const NombreColumnArtículo As String = "cren_art"
        Public Const NombreColumnDescripción As String = "cren_des"
        Public Const NombreColumnSubTotalUnitario As String = "cren_sub_uni"
        Public Const NombreColumnImpuestoUnitario As String = "cren_imp_uni"
        Public Const NombreColumnSubTotalTotal As String = "cren_sub_tot"
        Public Const NombreColumnImpuestoTotal As String = "cren_imp_tot"
        Public Const NombreColumnTotal As String = "cren_tot"
        ''' <summary>Inicio del SELECT (antes de la lista de campos).</summary>
        Private Const Tablas As String = "SELECT "
        ''' <summary>
        ''' Tabla de los renglones con la de artículos (y las que lee Artículo: clasificación, producto y unidad SAT),
        ''' cuyas columnas lee Artículo del mismo renglón.
        ''' </summary>
        Private Const INICIO_CONDICIONES As String = " FROM comren LEFT JOIN invart ON iart_cod=cren_art LEFT JOIN invclf ON iclf_cod=iart_clf LEFT JOIN satpro ON spro_cod=iart_sat_pro LEFT JOIN satuni ON suni_cod=iart_sat_uni"
        ''' <summary>
        ''' Resto del SELECT de reportes: el artículo del renglón, tipo y proveedor del documento, los renglones unidos a su
        ''' documento, y el folio del tipo en el módulo (que cierra el llamador con el módulo de Compras).
        ''' </summary>
        Private Const REPORTES_UNIONES As String = ",comren.cren_art AS Renglón_Artículo,ccm_abr AS Documento_Tipo,cpro_cod AS Documento_Proveedor,cpro_nom_fis AS Documento_ProveedorNombre" &
            " FROM comdoc INNER JOIN comren ON (cren_suc=cdoc_suc AND cren_tip=cdoc_tip AND cren_fol=cdoc_fol AND cren_pro=cdoc_pro)" &
            " INNER JOIN comcfgmov ON ccm_cod=cdoc_tip INNER JOIN compro ON cpro_cod=cdoc_pro" &
            " LEFT JOIN folios ON (fol_suc=cdoc_suc AND fol_mov=cdoc_tip AND fol_mod='"
    End Class

End Namespace
