Namespace Database.Módulos.Inventarios.Artículos

    Partial Public Class Registro

        ' Columnas de invart (cada una también nombra su parámetro; MySql.Data acepta el nombre sin "@").
        ' idc es la del código e iclf_cod la de la clasificación del artículo (iart_clf).
        Private Const iart As String = "invart"
        Private Const idc As String = "iart_cod"
        Private Const icod As String = "iart_cod"
        Private Const iclf_cod As String = "iart_clf"
        ''' <summary>
        ''' Each column constant below doubles as a parameter name in AddParámetros, the INSERT
        ''' VALUES list and the UPDATE SET items.
        ''' </summary>
        Private Const iart_nom As String = "iart_nom"
        Private Const iart_uni_com As String = "iart_uni_com"
        Private Const iart_uni_ven As String = "iart_uni_ven"
        Private Const iart_fac_con As String = "iart_fac_con"
        Private Const iart_cos As String = "iart_cos"
        Private Const iart_imp_com As String = "iart_imp_com"
        Private Const iart_imp_ven As String = "iart_imp_ven"
        Private Const iart_es_mod As String = "iart_es_mod"
        Private Const iart_con_exi As String = "iart_con_exi"
        Private Const iart_es_kit As String = "iart_es_kit"
        Private Const iart_sat_pro As String = "iart_sat_pro"
        Private Const iart_sat_uni As String = "iart_sat_uni"
        Private Const iart_des As String = "iart_des"
        Private Const iart_mar As String = "iart_mar"
        Private Const iart_con_ser As String = "iart_con_ser"
        Private Const iart_eti As String = "iart_eti"
        Private Const iart_lng_ser As String = "iart_lng_ser"
        Private Const iart_exi_blo As String = "iart_exi_blo"
        Private Const iart_blo_mov As String = "iart_blo_mov"
        Private Const iart_cod As String = "iart_cod"
        ''' <summary>
        ''' iclf_nom comes from the invclf join and appears only as the classification column in
        ''' search results.
        ''' </summary>
        Private Const iclf_nom As String = "iclf_nom"
        ''' <summary>
        ''' FillRecordFromDataReader reads the price columns only when a column named ilpr_pre is in
        ''' the result.
        ''' </summary>
        Private Const ilpr_pre As String = "ilpr_pre"
        ''' <summary>
        ''' ListaCamposGetArtículo aliases IFNULL(ilpr_pre,0) both as ilpr_pre and as imx_pre_net,
        ''' so after FillRecord PrecioNeto equals Precio.
        ''' </summary>
        Private Const imx_pre_net As String = "imx_pre_net"
        ' Títulos y formatos de las columnas de búsqueda.
        Private Const TituloCódigo As String = "Código"
        Private Const TituloClasificación As String = "Clasificación"
        Private Const TituloNombre As String = "Nombre"
        Private Const TituloUnidadDeCompra As String = "Unidad de compra"
        Private Const TituloUnidadDeVenta As String = "Unidad de venta"
        Private Const TituloFactorDeConversión As String = "Factor de conversión"
        Private Const TituloCosto As String = "Costo"
        Private Const TituloPrecio As String = "Precio"
        Private Const TituloImpuestoDeCompra As String = "Impuesto de compra"
        Private Const TituloImpuestoDeVenta As String = "Impuesto de venta"
        Private Const TituloPrecioNeto As String = "Precio neto"
        ''' <summary>
        ''' FormatoImportes adds thousands separators, so 1234.5 shows as 1,234.50.
        ''' </summary>
        Private Const FormatoImportes As String = "#,##0.00"
        ''' <summary>
        ''' ilpr_pre_net names the same column as imx_pre_net, so both search column lists show that
        ''' value twice under different titles.
        ''' </summary>
        Private Const ilpr_pre_net As String = "imx_pre_net"
        ' Piezas de texto.
        Private Const cadenaVacia As String = ""
        Private Const cadenaEspacio As String = " "
        Private Const cadenaCR As String = vbCrLf
        Private Const cadenaComa As String = ","
        Private Const cadenaComillaSimple As String = "'"
        Private Const cadenaParéntesisIzquierdo As String = "("
        Private Const cadenaParéntesisDerecho As String = ")"
        ''' <summary>
        ''' The constructor uses Falso as the starting value of every Boolean field.
        ''' </summary>
        Private Const Falso As Boolean = False
        ''' <summary>
        ''' FormatoCantidades also rounds PrecioNeto in FillRecordFromDataReader, so 3.14159 comes
        ''' back as 3.14.
        ''' </summary>
        Private Const FormatoCantidades As String = "0.00"
        ''' <summary>
        ''' UpdateRecord binds the snapshot's values under names ending in Sufijo.
        ''' SentenciaUPDATE_art appends the same suffix, so its WHERE finds the row by the old code
        ''' even after Código changes.
        ''' </summary>
        Private Const Sufijo As String = Database.SufijoOriginal
        ' Parámetro de un valor: "@" y el nombre de la columna; kcf es la del código.
        Private Const kmt As String = "@"
        Private Const cadenaPU As String = ""
        Private Const kcf As String = "iart_cod"
        ' Condiciones con que se buscan el artículo, sus kits y sus márgenes (el valor se escapa y cierra con cadenaComillaSimple).
        Private Const cadenaBR As String = "iart_cod='"
        ''' <summary>
        ''' cadenaTW selects the component rows of one kit, and cadenaKW selects the kits that use
        ''' one component.
        ''' </summary>
        Private Const cadenaTW As String = "ikit_art='"
        Private Const cadenaKW As String = "ikit_com='"
        ''' <summary>
        ''' cadenaPST, the classification code, cadenaPSU, the item code and cadenaHUG join into one
        ''' filter that loads the margin rows of both the classification and the item.
        ''' </summary>
        Private Const cadenaPST As String = "(ilm_cat='Clasificación' AND ilm_cod='"
        Private Const cadenaPSU As String = "') OR (ilm_cat='Artículo' AND ilm_cod='"
        Private Const cadenaHUG As String = "')"
        ''' <summary>
        ''' With iexi_art_cod between the escaped branch and item codes, this gives "iexi_suc='B'
        ''' AND iexi_art='A'".
        ''' </summary>
        Private Const iexi_suc_cod As String = "iexi_suc='"
        Private Const iexi_art_cod As String = "' AND iexi_art='"
        Private Const ipre_cat As String = "pes_cat='"
        Private Const ipre_reg_cod As String = "' AND pes_cod='"
        ''' <summary>
        ''' GetSiguienteCódigo reads the first row in this order. Codes sort as text, so "A9" comes
        ''' before "A10".
        ''' </summary>
        Private Const OrderBy As String = "iart_cod DESC"
        ' SELECT: el artículo con su clasificación, sus claves del SAT y su precio en la lista pedida.
        Private Const STATEMENT_WITH_PARAMETERS As String = "SELECT "
        Private Const SentenciaSELECT As String = "SELECT "
        ''' <summary>
        ''' The IFNULL defaults make an item with no row in the requested list read a price of 0
        ''' instead of DBNull.
        ''' </summary>
        Friend Const ListaCamposGetArtículo As String = "invart.*,invclf.*,spro_cod,spro_nom,suni_cod,suni_nom,IFNULL(ilpr_pre,0) AS ilpr_pre,IFNULL(ilpr_pre,0) AS imx_pre_net"
        ''' <summary>
        ''' Every join is a LEFT JOIN, so an item with no classification or SAT rows is still
        ''' returned.
        ''' </summary>
        Private Const SentenciaFROM_art_uni_art As String = " FROM invart LEFT JOIN invclf ON iclf_cod=iart_clf LEFT JOIN satpro ON spro_cod=iart_sat_pro LEFT JOIN satuni ON suni_cod=iart_sat_uni"
        ''' <summary>
        ''' The Short list number is appended right after "ilpr_cod=", so list 3 gives "ilpr_cod=3".
        ''' </summary>
        Private Const SentenciaJOIN_ilpr_lis_pre As String = " LEFT JOIN invlispre ON ilpr_art=iart_cod AND ilpr_cod="
        Private Const SentenciaON_ilpr_lis_pre_iart_cod As String = ""
        ''' <summary>
        ''' This text ends inside an open quote. The escaped branch code follows it, and
        ''' SentenciaGROUP_BY_ART closes the quote.
        ''' </summary>
        Private Const SentenciaFROM_art_FIND_RECORD As String = " FROM invart LEFT JOIN invclf ON iclf_cod=iart_clf LEFT JOIN invexi ON iexi_art=iart_cod AND iexi_suc='"
        Private Const SentenciaGROUP_BY_ART As String = "'"
        ' Reporte.
        Private Const SentenciaAS As String = "{AS}"
        ''' <summary>
        ''' iay separates the two copies of the field list in GetSentenciaSelectForReports. C and
        ''' mexi_imv both leave iart_cod unchanged, so the two copies are identical.
        ''' </summary>
        Private Const iay As String = ","
        Private Const mexi_imv As String = "iart_cod"
        Private Const SentenciaFROM_art_FIND_RECORD_REPORT As String = " FROM invart LEFT JOIN invclf ON iclf_cod=iart_clf"
        Private Const InventarioValuadoAPartirDelIMV As String = ""
        ''' <summary>
        ''' The alias imx makes this a second join to invlispre for the same list number as the
        ''' plain join.
        ''' </summary>
        Private Const SentenciaJOIN_imx_art_pre_net As String = " LEFT JOIN invlispre imx ON imx.ilpr_art=iart_cod AND imx.ilpr_cod="
        Private Const SentenciaON_imx_art_pre_net As String = ""
        ''' <summary>
        ''' This join is appended only when the branch is required, and the branch code plus a
        ''' closing quote follow it.
        ''' </summary>
        Private Const SentenciaAND_mexi_suc_cod As String = " LEFT JOIN invexi ON iexi_art=iart_cod AND iexi_suc='"
        Private Const SentenciaWHERE_art_FIND_RECORD_REPORT As String = ""
        Private Const SentenciaOrderByFind As String = ""
        ' Cambio de precios (Herramientas/CambioDePrecios): nombre, [IVA si el destino es una lista], código, clasificación (la pantalla
        ' la quita tras calcular), unidad, si forma parte de algún paquete, y el precio base: el de la lista origen o, sin ella, el costo.
        ' La lista origen va tras "ilpr_cod=": sin ella queda "=+0", que no casa con ninguna lista.
        Private Const SentenciaCONCAT_imp_prc As String = ",iart_imp_ven AS `IVA`"
        ''' <summary>
        ''' Tiene paquetes is true when any invkit row names the item as a component.
        ''' </summary>
        Private Const I_iart_cod As String = ",iart_cod AS `Código`,iart_clf AS `Clasificación`,iart_uni_ven AS `Unidad`,EXISTS(SELECT 1 FROM invkit WHERE ikit_com=iart_cod) AS `Tiene paquetes`"
        ''' <summary>
        ''' IFNULL makes the cost the base price for items that have no row in the origin list.
        ''' </summary>
        Private Const StatementFROM_Base_SELECT As String = ",IFNULL(base.ilpr_pre,iart_cos) AS `Precio base`"
        Private Const StatementFROM_koart As String = " FROM invart"
        Private Const StatementINNER_JOIN_kpar As String = " LEFT JOIN invlispre base ON base.ilpr_art=iart_cod AND base.ilpr_cod="
        ''' <summary>
        ''' When PrecioCálculo is not zero, its number lands between these empty pieces and "+0".
        ''' For example, 2 gives "base.ilpr_cod=2+0", which selects list 2.
        ''' </summary>
        Private Const IS_NOT_NULL_PrecioCACO As String = ""
        Private Const MID_PrecioCálculo As String = ""
        Private Const StatementON_koart_cod_kpar_cod As String = "+0"
        Private Const StatementWHERE_koart As String = ""
        ' INSERT, DELETE y UPDATE.
        Private Const SentenciaINSERT_INTO As String = "INSERT INTO "
        Private Const TituloVALUES As String = " VALUES "
        Private Const SentenciaDELETE As String = "DELETE FROM "
        ''' <summary>
        ''' DeleteRecord binds only current values, so this WHERE matches the instance's present
        ''' Código.
        ''' </summary>
        Private Const SentenciaWHERE_art As String = " WHERE iart_cod=@iart_cod"
        Private Const SentenciaUPDATE As String = "UPDATE "
        Private Const SentenciaSET As String = " SET "
        Private Const SentenciaUPDATE_art As String = " WHERE iart_cod=@iart_cod" & Database.SufijoOriginal
        ' Textos de estado.
        Private Const IniciaDespliegueDeInformación As String = "Leyendo artículo..."
        ''' <summary>
        ''' Every failing operation raises this same text, whether it reads, adds, updates, deletes
        ''' or writes a cost.
        ''' </summary>
        Private Const ErrorDespliegueDeInformación As String = "Error al leer el artículo"
        Private Const IniciaAdiciónDeInformación As String = "Agregando artículo..."
        Private Const IniciaModificaciónDeInformación As String = "Actualizando artículo..."
        Private Const IniciaEliminaciónDeInformación As String = "Eliminando artículo..."
        Private Const IniciaModificaciónDeCosto As String = "Actualizando costo..."

        ''' <summary>
        ''' C returns its argument unchanged.
        ''' </summary>
        Private Shared Function C(Columna As String) As String
            Return Columna
        End Function

    End Class

End Namespace
