' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's sales documents window calls.
Namespace DevComponents.DotNetBar.Controls
    ' Ventas Documentos: la barra de estado muestra "usados/límite" con sender.LimiteCaracteres
    ' (late-bound) de la caja que se edita: el largo máximo de la caja.
    Partial Public Class TextBoxX
        Public ReadOnly Property LimiteCaracteres As Integer
            Get
                Return MaxLength
            End Get
        End Property
        ' Ventas Documentos: la caja de búsqueda cuyo registro ya se atendió queda marcada (sender.Validado = True).
        Public Property Validado As Boolean
    End Class
End Namespace
