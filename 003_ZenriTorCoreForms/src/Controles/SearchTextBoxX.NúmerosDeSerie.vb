Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Marca que Inventarios/Artículo/NúmerosDeSerie de JALRINIX lee (en tiempo de ejecución) al cambiar el texto:
    ''' solo con ella puesta avisa en la barra de estado. Ninguna pantalla la pone.
    ''' </summary>
    Public Property Nuevo As Boolean

End Class
End Namespace
