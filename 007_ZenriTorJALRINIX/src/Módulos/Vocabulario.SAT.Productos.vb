Namespace Módulos
    ' SAT (Productos)
    ''' <summary>Vocabulario que Formularios/SAT/Productos nombra sin calificar: los textos de My.Resources.Vocabulario.Vocabulario.</summary>
    Friend Class Vocabulario
        Inherits My.Resources.Vocabulario.Vocabulario
    End Class

    Partial Public Module Constantes
        ''' <summary>Separa en la barra de estado los caracteres capturados del máximo del campo.</summary>
        Public Const CaracteresDisponibleSuperior As String = " de "
    End Module

    ''' <summary>Atributos del estilo que Productos transforma.</summary>
    Friend Class EstiloATransformar
        ''' <summary>Atributo de estilo con el color del icono del botón del campo de clave.</summary>
        Public Const ButtonCustomImage As String = "ButtonCustomImage"
    End Class
End Namespace
