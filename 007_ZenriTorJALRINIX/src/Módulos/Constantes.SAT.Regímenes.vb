Namespace Módulos
    ' SAT (RegímenesFiscales)
    Partial Public Module Constantes
        ''' <summary>Mensaje de la barra de estado cuando el formulario espera la siguiente acción.</summary>
        Public Const MensajePreparado As String = "Preparado"
        ''' <summary>Separa en la barra de estado los caracteres capturados del máximo del campo.</summary>
        Public Const RelaciónCaracteresDisponibles As String = " de "
    End Module
End Namespace
