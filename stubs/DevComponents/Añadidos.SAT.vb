' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's SAT windows (Formas de pago) read
' late-bound on a button before handling its click.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>
        ''' Si el clic del botón se atiende: Formas de pago sale sin hacer nada si es False. Ningún diseñador
        ''' lo apaga, así que empieza en True.
        ''' </summary>
        Public Property CancelClick As Boolean = True
    End Class
End Namespace
