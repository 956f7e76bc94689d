Namespace Formularios.PuntoDeVenta.Configuración
Partial Class Parámetros
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

End Class
End Namespace
