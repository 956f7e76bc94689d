Namespace Módulos
    Partial Public Module Mensajes
        ' Generales cuarto (007): estado de la barra cuando el formulario espera al usuario (ActivarSerial).
        Public Const MensajeListo As String = "Listo"
    End Module
End Namespace
