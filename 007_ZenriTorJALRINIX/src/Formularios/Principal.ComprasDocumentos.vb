Imports DevComponents.DotNetBar

Namespace Formularios
    Partial Public Class Principal

        ' Compras Documentos (007): Formularios/Compras/Documentos copia a su menú Especiales estas dos
        ' opciones de la ventana principal cuando se ven. Ningún menú de la ventana principal las
        ' tiene: quedan ocultas (Documentos no agrega nada).
        Friend WithEvents ctrToolItemDownloadCatalogs As New ButtonItem With {.Name = "ctrToolItemDownloadCatalogs", .Visible = False}
        Friend WithEvents ctrToolItemDownloadMovements As New ButtonItem With {.Name = "ctrToolItemDownloadMovements", .Visible = False}

    End Class
End Namespace
