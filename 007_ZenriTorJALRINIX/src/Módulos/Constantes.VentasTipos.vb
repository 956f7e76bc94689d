Namespace Módulos
    ''' <summary>
    ''' Ventas Tipos (007): names Formularios/Ventas/Configuración/Tipos reads from Constantes.
    ''' </summary>
    Partial Public Module Constantes
        ''' <summary>Une los caracteres escritos con el máximo en la barra de estado: "3 de 10".</summary>
        Public Const SeparadorCaracteresDisponibles As String = " de "
    End Module
End Namespace
