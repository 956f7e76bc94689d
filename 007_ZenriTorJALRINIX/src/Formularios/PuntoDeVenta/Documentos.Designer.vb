Namespace Formularios.PuntoDeVenta
Partial Class Documentos
    Inherits Global.ZenriTor.Core.Forms.Templates.CatalogForm

    Friend WithEvents ctrButtonsBar As Global.DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As Global.DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As Global.DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Global.ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As Global.ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX1 As Global.DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As Global.DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAyuda As Global.DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCantidad As Global.DevComponents.Editors.DoubleInput
    Friend WithEvents ctrCaptureGrid As Global.ZenriTor.Core.Forms.Controles.CaptureGrid
    Friend WithEvents NodeConnector1 As Global.DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As Global.DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrArtículo As Global.ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrEtiquetaCliente As Global.DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrStatusBarVisibilidad As Global.DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelX14 As Global.DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotal As Global.DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX13 As Global.DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImpuesto As Global.DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX12 As Global.DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSubTotal As Global.DevComponents.Editors.DoubleInput
    Friend WithEvents ctrPanelTicket As Global.DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrPanelLogotipo As Global.DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrEtiquetaFechaHora As Global.ZenriTor.Core.Forms.Controles.FlashLabelX
    Friend WithEvents ctrTimer As Global.System.Windows.Forms.Timer
    Friend WithEvents ctrEtiquetaListaPrecios As Global.DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPanelHerramientas As Global.DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrHerramientaUtileríasReimprimir As Global.DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaUtileríasFacturar As Global.DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaTicketPreticket As Global.DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaTicketRecuperar As Global.DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaTicketGuardar As Global.DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaClienteHistorial As Global.DevComponents.DotNetBar.ButtonX
End Class
End Namespace
