Namespace Database.Módulos.Generales.Usuarios

    Partial Public Class Colección
        ' Campos que lee la colección y textos de estado que anuncia.
        Private Const ListaCampos As String = Estructura.ListaCampos
        Private Const ListaCamposForFindRecordWithAlias As String = Estructura.ListaCamposForFindRecord
        Private Const LlenandoRegistros As String = "Llenando registros..."
        Private Const ErrorAlLlenarRegistros As String = "Error al llenar los registros"
        Private Const Listo As String = "Listo"
    End Class

End Namespace
