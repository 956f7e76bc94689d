' Stand-in for DevComponents DotNetBar (commercial suite): the flag 007's Bancos windows (Configuración: Rubros)
' read late-bound on a button before running its action.
Namespace DevComponents.DotNetBar
    Partial Public Class ButtonX
        ''' <summary>
        ''' Si la acción del botón se atiende (con la barra de progreso de la ventana): Rubros sale sin hacer
        ''' nada si es False. Ningún diseñador lo apaga, así que empieza en True.
        ''' </summary>
        Public Property RequiresProgressBar As Boolean = True
    End Class
End Namespace
