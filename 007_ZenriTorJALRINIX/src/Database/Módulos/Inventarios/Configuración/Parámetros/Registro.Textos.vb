Namespace Database.Módulos.Inventarios.Configuración.Parámetros

    ''' <summary>
    ''' Columnas, parámetros, piezas de SQL y textos de estado que Registro nombra (tabla invcfgpar).
    ''' </summary>
    Partial Public Class Registro

        ''' <summary>
        ''' Column names read by FillRecordFromDataReader; each one must appear in the select,
        ''' because a missing column fails when read by name.
        ''' </summary>
        Private Const Campo_Cantidad_Validar_Existencia As String = "icp_val_exi"
        Private Const Campo_Permitir_Duplicados As String = "icp_per_dup"
        Private Const Campo_Permitir_Multiselección As String = "icp_per_mul"
        Private Const Campo_Conteo_Host As String = "icp_con_host"
        Private Const Campo_Conteo_UUID As String = "icp_con_uuid"
        Private Const Campo_Calcular_Precios As String = "icp_cal_pre"
        Private Const Campo_Modificar_Costo_En_Entradas As String = "icp_mod_cos"

        Private Const Parámetro_Cantidad_Validar_Existencia As String = "@" & Campo_Cantidad_Validar_Existencia
        Private Const Parámetro_Permitir_Duplicados As String = "@" & Campo_Permitir_Duplicados
        Private Const Parámetro_Permitir_Multiselección As String = "@" & Campo_Permitir_Multiselección
        Private Const Parámetro_Conteo_Host As String = "@" & Campo_Conteo_Host
        Private Const Parámetro_Conteo_UUID As String = "@" & Campo_Conteo_UUID
        Private Const Parámetro_Calcular_Precios As String = "@" & Campo_Calcular_Precios
        Private Const Parámetro_Modificar_Costo_En_Entradas As String = "@" & Campo_Modificar_Costo_En_Entradas

        ''' <summary>
        ''' Header text and number format of the single column that GetColumnasForFindRecord offers.
        ''' </summary>
        Private Const CampoForFindRecord_Cantidad_Validar_Existencia As String = "Validar existencia"
        Private Const CampoForFindRecord_Cantidad_Validar_Existencia_FORMATO As String = "0"

        ''' <summary>
        ''' GetSentenciaSelect places the field list between this prefix and the suffix.
        ''' </summary>
        Private Const SentenciaSelectPrefijo As String = "SELECT "
        Private Const SentenciaSelectSufijo As String = " FROM " & TableName
        ''' <summary>
        ''' Changed columns are appended after this prefix, and the last comma is dropped.
        ''' </summary>
        Private Const SentenciaUpdatePrefijo As String = "UPDATE " & TableName & " SET "

        Private Const Sufijo_Parámetro_Valor_Original As String = "_Original"

        ''' <summary>
        ''' Status texts raised through EstatusChanged; UpdateRecord also reports its failures with
        ''' the read-error text.
        ''' </summary>
        Private Const Leyendo_Registro As String = "Leyendo registro"
        Private Const Actualizando_Registro As String = "Actualizando registro"
        Private Const Error_Leer_Registros As String = "Error al leer los registros"

    End Class

End Namespace
