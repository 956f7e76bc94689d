Namespace Controles
    ' WhatsApp (007): lo que el control WhatsAppConfiguración de 007 le pide a la barra de páginas.
    Partial Public Class PaginationControl
        ''' <summary>
        ''' Si la lista de registros por página lleva al final la opción TODOS (la toma RangoRegistros al
        ''' llenar la lista). Empieza en True, como la barra la armaba siempre.
        ''' </summary>
        Public Property IncluirTodosEnRango As Boolean = True
    End Class
End Namespace
