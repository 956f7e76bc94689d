Namespace Database.Módulos.Compras.Documentos

    ''' <summary>Tabla, columnas, parámetros, piezas de SQL y textos que nombra Registro (comdoc y sus uniones).</summary>
    Partial Public Class Registro
        Private Const TBLCdocTbn As String = "comdoc"
        Private Const CAMCdocSuc As String = "cdoc_suc"
        Private Const CAMCdocTip As String = "cdoc_tip"
        Private Const CAMCdocFol As String = "cdoc_fol"
        Private Const CAMCdocPro As String = "cdoc_pro"
        Private Const CAMCdocFch As String = "cdoc_fch"
        Private Const CAMCdocSta As String = "cdoc_sta"
        Private Const CAMCdocSub As String = "cdoc_sub"
        Private Const CAMCdocImp As String = "cdoc_imp"
        Private Const CAMCdocTot As String = "cdoc_tot"
        Private Const CAMCdocSal As String = "cdoc_sal"
        Private Const CAMCdocRefMod As String = "cdoc_ref_mod"
        Private Const CAMCdocRefTip As String = "cdoc_ref_tip"
        Private Const CAMCdocRefFol As String = "cdoc_ref_fol"
        Private Const CAMCdocRefEsp As String = "cdoc_ref_esp"
        Private Const CAMCdocFchVen As String = "cdoc_fch_ven"
        Private Const CAMCdocFchCan As String = "cdoc_fch_can"
        Private Const CAMCdocUUID As String = "cdoc_uuid"
        Private Const PRMCdocSuc As String = "@cdoc_suc"
        Private Const PRMCdocTip As String = "@cdoc_tip"
        Private Const PRMCdocFol As String = "@cdoc_fol"
        Private Const PRMCdocPro As String = "@cdoc_pro"
        Private Const PRMCdocFch As String = "@cdoc_fch"
        Private Const PRMCdocSta As String = "@cdoc_sta"
        Private Const PRMCdocSub As String = "@cdoc_sub"
        Private Const PRMCdocImp As String = "@cdoc_imp"
        Private Const PRMCdocTot As String = "@cdoc_tot"
        Private Const PRMCdocSal As String = "@cdoc_sal"
        Private Const PRMCdocRefMod As String = "@cdoc_ref_mod"
        Private Const PRMCdocRefTip As String = "@cdoc_ref_tip"
        Private Const PRMCdocRefFol As String = "@cdoc_ref_fol"
        Private Const PRMCdocRefEsp As String = "@cdoc_ref_esp"
        Private Const PRMCdocFchVen As String = "@cdoc_fch_ven"
        Private Const PRMCdocFchCan As String = "@cdoc_fch_can"
        Private Const PRMCdocUUID As String = "@cdoc_uuid"
        ''' <summary>Importe con signo que se suma al saldo (del documento o del proveedor).</summary>
        Private Const PRMBtiSal As String = "@bti_sal"
        ' Columnas de los renglones (comren), de las aplicaciones (comapl) y de las tablas unidas.
        Private Const CAMCrdcSuc As String = "cren_suc"
        Private Const CAMCrdcTip As String = "cren_tip"
        Private Const CAMCrdcFol As String = "cren_fol"
        Private Const CAMCrdcPro As String = "cren_pro"
        Private Const CAMCrdcRen As String = "cren_ren"
        Private Const CAMCappSuc As String = "capl_suc"
        Private Const CAMCappTip As String = "capl_tip"
        Private Const CAMCappFol As String = "capl_fol"
        Private Const CAMCcmAbr As String = "ccm_abr"
        Private Const CAMCproNomFis As String = "cpro_nom_fis"
        ' Títulos y formatos de la búsqueda.
        Private Const MODCompFolio As String = "Folio"
        Private Const MODCompFecha As String = "Fecha"
        Private Const MODCompTipo As String = "Tipo"
        Private Const MODCompEstatus As String = "Estatus"
        Private Const MODCompProveedor As String = "Proveedor"
        Private Const MODCompTotal As String = "Total"
        Private Const FMTMoneda As String = "#,##0.00"
        ''' <summary>Fechas enviadas como texto a MySQL.</summary>
        Private Const FMTFechaHora As String = "yyyy-MM-dd HH:mm:ss"
        ' Textos de estado.
        Private Const MSGCargando As String = "Cargando..."
        Private Const MSGRegistrando As String = "Registrando..."
        Private Const MSGCancelando As String = "Cancelando..."
        Private Const PRMError As String = "Error"
        ' SELECT: el documento con su sucursal, tipo de movimiento (y su folio de Compras) y proveedor
        ' (con su rubro, tipo y giro): las columnas que leen los registros anidados del mismo renglón.
        Private Const Tablas_Inicio As String = "SELECT "
        Private Const Tablas_Uniones As String = " FROM comdoc" &
            " INNER JOIN gensuc ON gsuc_cod=cdoc_suc" &
            " INNER JOIN comcfgmov ON ccm_cod=cdoc_tip" &
            " INNER JOIN compro ON cpro_cod=cdoc_pro" &
            " LEFT JOIN bancfgrub ON bcr_cod=cpro_rub" &
            " LEFT JOIN comcfgtip ON cct_cod=cpro_tip" &
            " LEFT JOIN comcfggir ON ccg_cod=cpro_gir"
        ''' <summary>Le siguen la sucursal de trabajo, "' AND '", el módulo y Tablas_Paréntesis_Cierre.</summary>
        Private Const Tablas_Fin As String = Tablas_Uniones & " LEFT JOIN folios ON (fol_suc=cdoc_suc AND fol_mov=cdoc_tip AND fol_suc='"
        Private Const Tablas_Paréntesis_Cierre As String = "'=fol_mod)"
        Private Const Tablas_Para_Find_Record_Fin As String = " FROM comdoc INNER JOIN comcfgmov ON ccm_cod=cdoc_tip INNER JOIN compro ON cpro_cod=cdoc_pro"
        Private Const Tablas_Para_Reportes_Fin As String = "SELECT " & ListaCamposForReports & ",ccm_abr AS Documento_Tipo,cpro_cod AS Documento_Proveedor,cpro_nom_fis AS Documento_ProveedorNombre" & Tablas_Uniones
    End Class

End Namespace
