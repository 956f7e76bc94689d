Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports DevComponents.AdvTree
Imports DevComponents.Editors

Namespace Formularios.Ventas
Partial Class Documentos
    Inherits CatalogForm

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ShadowPanel
    Friend WithEvents ctrBackgroundWorker As SpecialBackgroundWorker
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCantidad As DoubleInput
    Friend WithEvents ctrCaptureGrid As CaptureGrid
    Friend WithEvents NodeConnector1 As NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrArtículo As SearchTextBoxX
    Friend WithEvents ctrEstatus As ZenriTor.Core.Forms.Controles.FlashLabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreCliente As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As SpecialComboBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFolio As SearchTextBoxX
    Friend WithEvents ctrAgregarComentario As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrStatusBarVisibilidad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrCliente As SearchTextBoxX
End Class
End Namespace
