Namespace Database.Módulos.Ventas.Vendedores

    Partial Public Class Colección
        ' Registro.GetSentenciaSelect pone SELECT … FROM venven alrededor de la lista; la colección lee todos los campos.
        Private Const TodosOrderBy As String = Estructura.ListaCampos
        Private Const TodosOrderByForFindRecord As String = Estructura.ListaCamposForFindRecord
        Private Const DatosExtraídosCaption As String = "Datos extraídos"
        Private Const DatosNoExtraídosCaption As String = "No se pudieron extraer los datos"
    End Class

End Namespace
