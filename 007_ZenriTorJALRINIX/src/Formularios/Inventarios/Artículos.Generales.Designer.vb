Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.Inventarios
Partial Class Artículos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Friend WithEvents ctrButtonsBar As PanelEx
    Friend WithEvents ctrCancelar As ButtonX
    Friend WithEvents ctrGuardar As ButtonX
    Friend WithEvents ctrShadowPanel As ShadowPanel
    Friend WithEvents ctrBackgroundWorker As SpecialBackgroundWorker
    Friend WithEvents LabelX3 As LabelX
    Friend WithEvents ctrUnidadVenta As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrUnidadCompra As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As LabelX
    Friend WithEvents LabelX5 As LabelX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As LabelX
    Friend WithEvents LabelX9 As LabelX
    Friend WithEvents LabelX8 As LabelX
    Friend WithEvents ctrEtiquetaCódigo As LabelX
    Friend WithEvents ctrCódigo As SearchTextBoxX
    Friend WithEvents LabelX1 As LabelX
    Friend WithEvents ctrFactorConversión As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX4 As LabelX
    Friend WithEvents LabelX2 As LabelX
    Friend WithEvents LabelX12 As LabelX
    Friend WithEvents ctrImpuestoVenta As SpecialComboBoxX
    Friend WithEvents LabelX11 As LabelX
    Friend WithEvents ctrImpuestoCompra As SpecialComboBoxX
    Friend WithEvents LabelX10 As LabelX
    Friend WithEvents ctrCosto As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrProductoSAT As SearchTextBoxX
    Friend WithEvents LabelX18 As LabelX
    Friend WithEvents ctrUnidadSAT As SearchTextBoxX
    Friend WithEvents LabelX17 As LabelX
End Class
End Namespace
