' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's Ventas movement-types window
' (Configuración/Movimientos) reads late-bound on a text box before counting a change of its text.
Namespace DevComponents.DotNetBar.Controls
    Partial Public Class TextBoxX
        ''' <summary>
        ''' Si el usuario está cambiando el texto (TextBoxBase.Modified): el texto que pone el programa al
        ''' mostrar un renglón no cuenta como cambio.
        ''' </summary>
        Public Property InUse As Boolean
            Get
                Return Modified
            End Get
            Set(value As Boolean)
                Modified = value
            End Set
        End Property
    End Class
End Namespace
