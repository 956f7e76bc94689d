' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's Generales windows call.
' TextBoxX.IsValid answers True always: Usuarios asks it of its name box, a plain TextBoxX with no rule of its own (MaxLength
' bounds it while typing); the program's own controls with a rule keep their own IsValid (003's PhoneControl checks phones).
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
        ' Usuarios: su TextChanged lee sender.IsValid (late-bound) y sólo atiende un texto válido; la caja
        ' no lleva regla propia (el largo lo limita MaxLength al escribir): su texto siempre lo es.
        Public Function IsValid() As Boolean
            Return True
        End Function
        ' Usuarios: la barra de estado lee sender.TextBoxX.MaxLength de una caja de texto o de contraseña: la caja misma.
        Public ReadOnly Property TextBoxX As TextBoxX
            Get
                Return Me
            End Get
        End Property
    End Class
End Namespace
