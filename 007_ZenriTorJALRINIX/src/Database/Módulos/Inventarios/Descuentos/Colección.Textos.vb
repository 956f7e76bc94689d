Namespace Database.Módulos.Inventarios.Descuentos

    ' Inventarios (007): textos que Colección.vb nombra y no declara. Tabla_Alias es la lista de columnas que pasa a
    ' GetSentenciaSelect/ForFindRecord (FillRecordFromDataReader y las columnas de búsqueda leen idsc_*).
    Partial Public Class Colección

        Private Const Tabla_Alias As String = Estructura.ListaCampos
        Private Const Sufijo_Parámetro_Valor_Original As String = "_Original"
        Private Const Leyendo_Registros As String = "Leyendo descuentos..."
        Private Const Actualizando_Registros As String = "Actualizando descuentos..."
        Private Const Eliminando_Registros As String = "Eliminando descuentos..."
        Private Const Error_Leer_Registros As String = "Error en los descuentos"

    End Class

End Namespace
