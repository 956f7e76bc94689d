Namespace Módulos
    ' Documentos de bancos (007): textos que Formularios/Bancos/Documentos lee de Constantes (valores de sus nombres y usos).
    Partial Public Module Constantes
        ''' <summary>Tipos de beneficiario de un documento de bancos (.Formulario los pone en su lista en este orden).</summary>
        Public Const TipoBeneficiarioProveedorTexto As String = "Proveedor"
        Public Const TipoBeneficiarioAcreedorTexto As String = "Acreedor"
        Public Const TipoBeneficiarioRecursosHumanosTexto As String = "Recursos humanos"
        ''' <summary>Pregunta al cerrar con cambios sin guardar (Sí los descarta).</summary>
        Public Const MensajeSalvarCambios As String = "Los cambios no se han guardado. ¿Desea descartarlos?"
    End Module
End Namespace
