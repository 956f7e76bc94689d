Namespace Database.Módulos.Sat.RégimenFiscal
    ''' <summary>
    ''' Columnas de satregfis con que Formularios.Generales.Empresa busca el régimen fiscal de la
    ''' empresa (filtro y columnas de la lista de selección).
    ''' </summary>
    Public Module CamposEmpresa
        Public Const FieldCódigo As String = "srfi_cod"
        Public Const FieldDescripción As String = "srfi_nom"
    End Module
End Namespace
