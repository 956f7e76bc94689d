Namespace Formularios.Inventarios
Partial Class Movimientos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCantidad As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrCaptureGrid As Core.Forms.Controles.CaptureGrid
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrArtículo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrEstatus As Core.Forms.Controles.FlashLabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrConcepto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFolio As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrAgregarComentario As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrStatusBarVisibilidad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrCosto As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDescripción As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrPrecioDeVenta As DevComponents.Editors.DoubleInput
End Class
End Namespace
