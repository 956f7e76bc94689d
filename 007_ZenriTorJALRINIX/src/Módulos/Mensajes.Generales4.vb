Namespace Módulos
    Partial Public Module Mensajes
        ' Estado de la barra cuando el formulario espera al usuario (ActivarSerial).
        Public Const MensajeListo As String = "Listo"
    End Module
End Namespace
