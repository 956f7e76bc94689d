Namespace Database.Módulos.Ventas.Vendedores

    Partial Public Class Colección
        ' Registro.GetSentenciaSelect toma la sentencia completa; la colección lee todos los campos.
        Private Const TodosOrderBy As String = "SELECT " & Estructura.ListaCampos & " FROM " & Estructura.TableName
        Private Const TodosOrderByForFindRecord As String = "SELECT " & Estructura.ListaCamposForFindRecord & " FROM " & Estructura.TableName
        Private Const DatosExtraídosCaption As String = "Datos extraídos"
        Private Const DatosNoExtraídosCaption As String = "No se pudieron extraer los datos"
    End Class

End Namespace
