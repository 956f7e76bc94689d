Namespace Formularios.Bancos
Partial Class Cuentas
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

End Class
End Namespace
