Namespace Formularios.Ventas
Partial Class Vendedores
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrPaís As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNúmeroInterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrNúmeroExterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrCalle As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTeléfono2 As Core.Forms.Controles.PhoneControl
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTeléfono1 As Core.Forms.Controles.PhoneControl
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEstado As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCódigoPostal As Core.Forms.Controles.CódigoPostalControl
    Friend WithEvents ctrMunicipio As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrColonia As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrCiudad As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCódigo As Core.Forms.Controles.SearchTextBoxX
End Class
End Namespace
