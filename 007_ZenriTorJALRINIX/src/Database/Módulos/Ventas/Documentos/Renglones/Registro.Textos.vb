Namespace Database.Módulos.Ventas.Documentos.Renglones

    ''' <summary>
    ''' Ventas (007 "Ventas documentos"): columnas (vren_*) y parámetros (vren_*, que MySql.Data casa con los @vren_* de las sentencias) de venren con que
    ''' Renglones.Registro arma sus sentencias (sql/01-esquema.sql).
    ''' </summary>
    Friend Module RenglonesTextos
        ''' <summary>
        ''' Each vren_* name is used both as a column in the INSERT, UPDATE and DELETE text and as
        ''' the key that FillRecordFromDataReader reads from the reader, so a renamed constant must
        ''' still match the venren column.
        ''' </summary>
        Public Const vren_fol As String = "vren_fol"
        Public Const vren_cli As String = "vren_cli"
        Public Const vren_ren As String = "vren_ren"
        ''' <summary>
        ''' Grid format for Tipo and Renglón: group separators and no decimals.
        ''' </summary>
        Public Const FormatoEnteros As String = "#,##0"
        Public Const vren_can As String = "vren_can"
        ''' <summary>
        ''' Grid format for Cantidad, always with four decimals.
        ''' </summary>
        Public Const FormatoCantidades As String = "#,##0.0000"
        Public Const vren_uni As String = "vren_uni"
        Public Const vren_art As String = "vren_art"
        Public Const vren_des As String = "vren_des"
        Public Const vren_sub_uni As String = "vren_sub_uni"
        ''' <summary>
        ''' Grid format for the amount columns, always with two decimals.
        ''' </summary>
        Public Const FormatoNumeros As String = "#,##0.00"
        Public Const vren_imp_uni As String = "vren_imp_uni"
        Public Const vren_sub_tot As String = "vren_sub_tot"
        Public Const vren_dsc As String = "vren_dsc"
        Public Const vren_imp_tot As String = "vren_imp_tot"
        Public Const vren_isr_ret As String = "vren_isr_ret"
        Public Const vren_iva_ret As String = "vren_iva_ret"
        Public Const vren_tot As String = "vren_tot"
        Public Const pSucursal As String = "vren_suc"
        Public Const pTipo As String = "vren_tip"
        Public Const pFolio As String = "vren_fol"
        Public Const pCliente As String = "vren_cli"
        Public Const pRenglón As String = "vren_ren"
        Public Const pCantidad As String = "vren_can"
        Public Const pUnidad As String = "vren_uni"
        Public Const pDescripción As String = "vren_des"
        Public Const pSubtotalUnitario As String = "vren_sub_uni"
        Public Const pImpuestoUnitario As String = "vren_imp_uni"
        Public Const pSubtotalTotal As String = "vren_sub_tot"
        Public Const pDescuento As String = "vren_dsc"
        Public Const pImpuestoTotal As String = "vren_imp_tot"
        Public Const pTotal As String = "vren_tot"
        Public Const pISRRetenido As String = "vren_isr_ret"
        Public Const pIVARetenido As String = "vren_iva_ret"
        Public Const pCostoUnitario As String = "vren_cos_uni"
        Public Const pCostoTotal As String = "vren_cos_tot"
        ''' <summary>
        ''' The leading and trailing spaces in these fragments are what separate the words when the
        ''' statements are concatenated.
        ''' </summary>
        Public Const sqlSELECT As String = "SELECT "
        Public Const sqlFROM As String = " FROM "
        ''' <summary>
        ''' Used as the report alias for vencli.vcli_nom_fis.
        ''' </summary>
        Public Const vcli_nom As String = "vcli_nom_fis"
        Public Const vren_uds As String = "vren_uds"
        Public Const sqlJOIN As String = " INNER JOIN "
        ''' <summary>
        ''' This ends with an opening quote and sqlORDERBY starts with the closing one, so
        ''' MóduloVentas, placed between them, becomes a quoted literal.
        ''' </summary>
        Public Const sqlWHERE As String = " WHERE vdoc_ref_mod<>'"
        Public Const sqlORDERBY As String = "' ORDER BY "
        Public Const sqlINSERT_INTO As String = "INSERT INTO "
        Public Const vren_suc As String = "vren_suc"
        Public Const vren_tip As String = "vren_tip"
        Public Const vren_cos_uni As String = "vren_cos_uni"
        Public Const vren_cos_tot As String = "vren_cos_tot"
        Public Const sqlVALUES As String = " VALUES "
        ''' <summary>
        ''' Already holds the table and WHERE, so GetSentenciaDelete only appends the key
        ''' conditions.
        ''' </summary>
        Public Const sqlDELETE_FROM As String = "DELETE FROM venren WHERE "
        Public Const sqlUPDATE As String = "UPDATE "
        Public Const sqlSET As String = " SET "
        ''' <summary>
        ''' FillRecord passes this, so its SELECT returns every venren column by name.
        ''' </summary>
        Public Const sqlLIMIT_1 As String = "*" ' pasado como lista de campos (su único uso)
        ''' <summary>
        ''' Raised through EstatusChanged before an exception is rethrown, replacing the progress
        ''' text.
        ''' </summary>
        Public Const Mensaje_ErrorEnSentenciaSQL As String = "Error en la sentencia SQL"
        Public Const Mensaje_AgregandoRegistro As String = "Agregando registro..."
        Public Const Mensaje_ActualizandoRegistro As String = "Actualizando registro..."
        Public Const Mensaje_EliminandoRegistro As String = "Eliminando registro..."
    End Module

End Namespace

Namespace Database.Módulos.Inventarios.Artículos

    ''' <summary>
    ''' Ventas (007 "Ventas documentos"): nombres con que Ventas.Documentos.Renglones pasa el artículo
    ''' del renglón (llena el @vren_art del INSERT) y lo nombra en su reporte.
    ''' </summary>
    Friend Module ArtículosTextosVentas
        Public Const pCódigo As String = "vren_art"
        ''' <summary>
        ''' Used only as the report alias of invart.iart_nom.
        ''' </summary>
        Public Const pNombre As String = "iart_nom"
    End Module

End Namespace

Namespace Database.Módulos.Ventas.Documentos.Renglones

    ' Ventas (007 "Ventas documentos"): orden de los renglones que Documentos.Colección lee de cada documento.
    Partial Public Class Registro
        Public Const SentenciaOrderByForFillRecords As String = "vren_ren"
    End Class

End Namespace
