Namespace Database.Módulos.Bancos.Documentos

    ''' <summary>
    ''' Piezas de SQL, columnas, parámetros y textos de estado que Registro y Colección nombran sin
    ''' calificar. bandoc no guarda la sucursal: la da la cuenta (bcta_suc). La lectura de un
    ''' documento trae también su cuenta (con sucursal y banco), su tipo (con el folio siguiente de
    ''' la sucursal de trabajo y el módulo de bancos) y su rubro, que sus FillRecordFromDataReader leen.
    ''' </summary>
    Public Module DocumentosTextos
        ' Columnas de bandoc (SET del UPDATE).
        Public Const cpBdoc_cta As String = "bdoc_cta"
        Public Const cpBdoc_tip As String = "bdoc_tip"
        Public Const cpBdoc_fol As String = "bdoc_fol"
        Public Const cpBdoc_rub As String = "bdoc_rub"
        Public Const cpBdoc_fch As String = "bdoc_fch"
        Public Const cpBdoc_sta As String = "bdoc_sta"
        Public Const cpBdoc_ben As String = "bdoc_ben"
        Public Const cpBdoc_imp As String = "bdoc_imp"
        Public Const cpBdoc_con As String = "bdoc_con"
        Public Const cpBdoc_ref_mod As String = "bdoc_ref_mod"
        Public Const cpBdoc_ref_tip As String = "bdoc_ref_tip"
        Public Const cpBdoc_ref_fol As String = "bdoc_ref_fol"
        Public Const cpBdoc_ref_esp As String = "bdoc_ref_esp"
        Public Const cpBdoc_fch_can As String = "bdoc_fch_can"
        Public Const cpBdocINSERT As String = "bdoc_cta,bdoc_tip,bdoc_fol,bdoc_rub,bdoc_fch,bdoc_sta,bdoc_ben,bdoc_imp,bdoc_con,bdoc_ref_mod,bdoc_ref_tip,bdoc_ref_fol,bdoc_ref_esp,bdoc_fch_can) VALUES ("

        ' Nombres con que la lectura trae los campos propios del documento (también los de la búsqueda).
        Public Const cpFolio As String = "Folio"
        Public Const cpFecha As String = "Fecha"
        Public Const cpEstatus As String = "Estatus"
        Public Const cpBeneficiario As String = "Beneficiario"
        Public Const cpImporte As String = "Importe"
        Public Const cpConcepto As String = "Concepto"
        Public Const cpReferenciaMódulo As String = "ReferenciaMódulo"
        Public Const cpReferenciaTipo As String = "ReferenciaTipo"
        Public Const cpReferenciaFolio As String = "ReferenciaFolio"
        Public Const cpReferenciaEspecial As String = "ReferenciaEspecial"
        Public Const cpFechaDeCancelación As String = "FechaDeCancelación"
        Public Const cpEtiquetaCorta As String = "EtiquetaCorta"
        Public Const cpNombre As String = "Nombre"
        ' Títulos de la búsqueda.
        Public Const cpTipo As String = "Tipo"
        Public Const cpCuenta As String = "Cuenta"
        Public Const cpTotal As String = "Total"

        ''' <summary>Columnas que Registro.FillRecord y Colección.FillRecords leen.</summary>
        Public Const ListaCamposRegistro As String = "bancta.*,gensuc.*,satban.*,bancfgmov.*,fol_sig,bancfgrub.*,bdoc_fol AS Folio,bdoc_fch AS Fecha,bdoc_sta AS Estatus,bdoc_ben AS Beneficiario,bdoc_imp AS Importe,bdoc_con AS Concepto,bdoc_ref_mod AS ReferenciaMódulo,bdoc_ref_tip AS ReferenciaTipo,bdoc_ref_fol AS ReferenciaFolio,bdoc_ref_esp AS ReferenciaEspecial,bdoc_fch_can AS FechaDeCancelación"

        ' Otras tablas: cuentas, folios, tipos, proveedores y documentos de compras.
        Public Const cpBcta_suc As String = "bcta_suc"
        Public Const cpBcta_cod As String = "bcta_cod"
        Public Const cpFabr_suc As String = "fol_suc"
        Public Const cpFabr_mod As String = "fol_mod"
        Public Const cpFabr_mvt As String = "fol_mov"
        Public Const cpFabr_cod As String = "ccm_cod"
        Public Const cpProv_num As String = "cpro_cod"
        Public Const cpDocSucursal As String = "cdoc_suc"
        Public Const cpDocModuloOriginario As String = "cdoc_ref_mod"
        Public Const cpDocTipoOriginario As String = "cdoc_ref_tip"
        Public Const cpDocFolioOriginario As String = "cdoc_ref_fol"
        Public Const cpDocEspeciaDelOriginario As String = "cdoc_ref_esp"
        Public Const cpBdocESTATUS As String = "cdoc_sta"

        ' Parámetros (los de Cuentas.UPDATE_SALDO_CONTABLE/UPDATE_FOLIO_REGISTRO: @ImporteModificación, @bdoc_cta, @bdoc_fol).
        Public Const pCuenta As String = "@bdoc_cta"
        Public Const pTipo As String = "@bdoc_tip"
        Public Const pFolio As String = "@bdoc_fol"
        Public Const pRubro As String = "@bdoc_rub"
        Public Const pFecha As String = "@bdoc_fch"
        Public Const pEstatus As String = "@bdoc_sta"
        Public Const pBeneficiario As String = "@bdoc_ben"
        Public Const pImporte As String = "@bdoc_imp"
        Public Const pConcepto As String = "@bdoc_con"
        Public Const pReferenciaMódulo As String = "@bdoc_ref_mod"
        Public Const pReferenciaTipo As String = "@bdoc_ref_tip"
        Public Const pReferenciaFolio As String = "@bdoc_ref_fol"
        Public Const pReferenciaEspecial As String = "@bdoc_ref_esp"
        Public Const pFechaDeCancelación As String = "@bdoc_fch_can"
        Public Const pImporteModificación As String = "@ImporteModificación"

        ' Sentencias.
        Public Const sysSELECT As String = "SELECT "
        ''' <summary>Le siguen la sucursal de trabajo, sysT, el módulo y la comilla que cierra.</summary>
        Public Const sysFROM As String = " FROM bandoc INNER JOIN bancta ON bcta_cod=bdoc_cta LEFT JOIN gensuc ON gsuc_cod=bcta_suc LEFT JOIN satban ON sban_cod=bcta_ban INNER JOIN bancfgmov ON bcm_cod=bdoc_tip LEFT JOIN bancfgrub ON bcr_cod=bdoc_rub LEFT JOIN folios ON fol_mov=bdoc_tip AND fol_suc='"
        Public Const sysT As String = "' AND fol_mod='"
        Public Const sysFROMForFindRecord As String = " FROM bandoc INNER JOIN bancta ON bcta_cod=bdoc_cta INNER JOIN bancfgmov ON bcm_cod=bdoc_tip"
        ''' <summary>
        ''' Los filtros de reportes (Filtros/Bancos/Auxiliar) condicionan y ordenan por la vista documentos
        ''' (documentos.Sucursal/Cuenta/Fecha/Estatus, sql/01-esquema.sql) y BANMOV por bcta_suc: se unen ambas.
        ''' </summary>
        Public Const sysSELECTForReports As String = "SELECT " & Estructura.ListaCamposForReports & " FROM bandoc INNER JOIN bancta ON bcta_cod=bdoc_cta INNER JOIN documentos ON documentos.Cuenta=bdoc_cta AND documentos.Tipo=bdoc_tip AND documentos.Folio=bdoc_fol"
        Public Const sysINSERTINTO As String = "INSERT INTO bandoc ("
        Public Const sysPARÉNTESIS_DER As String = ")"
        Public Const sysCierraSQL As String = ";"
        Public Const sysDELETEFROM As String = "DELETE FROM bandoc"
        Public Const sysUPDATE As String = "UPDATE bandoc"
        Public Const sysSET As String = " SET "
        Public Const WHERECodigo As String = " WHERE bdoc_cta=@bdoc_cta AND bdoc_tip=@bdoc_tip AND bdoc_fol=@bdoc_fol"
        Public Const sysIgual As String = "="
        Public Const sysComa As String = ","
        Public Const sysIgualComillaSimple As String = "='"
        Public Const sysComillaSimple As String = "'"
        ''' <summary>Cierra el valor de una condición y empieza la siguiente.</summary>
        Public Const sysFinanciero As String = "' AND "
        Public Const sysAnd As String = " AND "
        ''' <summary>Sufijo del módulo de referencia de los movimientos hechos por una nota de compras.</summary>
        Public Const sysNota As String = " NOTA"
        Public Const sysFormatoFechaDB As String = "yyyy-MM-dd HH:mm:ss"
        Public Const sysFormatoNumerosConDosDecimales As String = "#,##0.00"

        ' Textos de estado de Registro ("" anuncia que terminó).
        Public Const Leyendo As String = "Leyendo el documento..."
        Public Const Grabando As String = "Grabando el documento..."
        Public Const Cancelando As String = "Cancelando el documento..."
        Public Const ErrorAlLeer As String = "Error al leer el documento"
        Public Const ErrorAlGrabar As String = "Error al grabar el documento"
        Public Const ErrorAlCancelar As String = "Error al cancelar el documento"

        ' Colección: textos de estado; cEstatusLecturaExitosa ("") es también la sentencia vacía y el
        ' sufijo de los valores actuales; cWhereClausePk el de los valores originales.
        Public Const cEstatusEnLectura As String = "Leyendo documentos..."
        Public Const cEstatusEnActualización As String = "Actualizando documentos..."
        Public Const cEstatusEnEliminación As String = "Eliminando documentos..."
        Public Const cEstatusEnError As String = "Error en la base de datos"
        Public Const cEstatusLecturaExitosa As String = ""
        Public Const cWhereClausePk As String = "Original"
    End Module

    ''' <summary>Columnas de la búsqueda de documentos (Colección.FillRecordsForFindRecord).</summary>
    Public NotInheritable Class ReportesES
        Public Const cListaCamposForFindRecord As String = "bdoc_cta,bdoc_tip,bdoc_fol AS Folio,bdoc_fch AS Fecha,bcm_abr AS EtiquetaCorta,bdoc_sta AS Estatus,bcta_nom AS Nombre,bdoc_con AS Concepto,bdoc_imp AS Importe"
    End Class

End Namespace

Namespace Database.Módulos.Compras
    ''' <summary>Tipos de documento de compras que otros módulos crean (comcfgmov).</summary>
    Public NotInheritable Class TipoDocumento
        ''' <summary>Nota de cargo que un cheque o una transferencia a un proveedor deja en compras.</summary>
        Public Const NotaDeCargo As Integer = 6
    End Class
End Namespace
