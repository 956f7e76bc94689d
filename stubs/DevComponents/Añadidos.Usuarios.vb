' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's Generales windows call.
Namespace DevComponents.DotNetBar
    ' GruposUsuarios/Usuarios: Guardar y Cancelar leen sender.RadioChecked (late-bound) y sólo
    ' actúan sin él: un botón que no es de opción nunca está marcado.
    Partial Public Class ButtonX
        Public Property RadioChecked As Boolean
    End Class
End Namespace
Namespace DevComponents.DotNetBar.Controls
    ' GruposUsuarios: su TextChanged lee sender.SuppressTextChanged (late-bound) y deja pasar el
    ' cambio sólo sin él: marca de un cambio de texto que el código no quiere atender.
    Partial Public Class TextBoxX
        Public Property SuppressTextChanged As Boolean
    End Class
End Namespace
