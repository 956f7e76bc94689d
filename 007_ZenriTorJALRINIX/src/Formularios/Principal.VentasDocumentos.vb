Imports DevComponents.DotNetBar

Namespace Formularios
    Partial Public Class Principal

        ' Ventas Documentos (007): Formularios/Ventas/Documentos copia a su menú Especiales estas dos
        ' opciones de la ventana principal cuando se ven. Ningún menú de la ventana principal las
        ' tiene: quedan ocultas (Documentos no agrega nada).
        Friend WithEvents ctrToolItemEliminarHistóricoFiscal As New ButtonItem With {.Name = "ctrToolItemEliminarHistóricoFiscal", .Visible = False}
        Friend WithEvents ctrToolItemModificarPrecioDeArtículos As New ButtonItem With {.Name = "ctrToolItemModificarPrecioDeArtículos", .Visible = False}

    End Class
End Namespace
