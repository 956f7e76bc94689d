Namespace Formularios.PuntoDeVenta
Partial Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Friend WithEvents ctrHerramientaClienteBuscar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaClienteCatálogo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparador3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSeparador2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPanelExpandible As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ctrTipo As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrHerramientaUtileríasReimprimirTickets As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrHerramientaUtileríasReimprimirCorte As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrHerramientaUtileríasFacturarEmitir As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrHerramientaUtileríasFacturarCancelar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrAgregarDescuento As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrEtiquetaDescuento As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDescuento As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrCambiarPrecio As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientasCapturarAbonos As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparador4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrHerramientaUtileríasReimprimirPagos As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrAgregarDescuentoPorcentaje As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrAgregarDescuentoImporte As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ctrAgregarDescuentoPorcentajeGlobal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrHerramientaArtículoCatálogo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparador1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrHerramientaCancelarTickets As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrIVARetenido As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrISRRetenido As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrAyudaBáscula As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrHerramientaUtileríasEfectivo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaUtileríasEfectivoIngreso As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrHerramientaUtileríasEfectivoRetiro As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrFolio As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrHerramientaVerificadorPrecios As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaMostrarTotales As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrReferencia As DevComponents.DotNetBar.LabelX
End Class
End Namespace
