Namespace Formularios.Cooperativas
Partial Class Transacciones
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCódigo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Private WithEvents ctrListado As DevComponents.AdvTree.AdvTree
    Friend WithEvents ctrColumnaMovimiento As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaFecha As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrColumnaTotal As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrFechaFinal As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrFechaInicial As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrTítuloFechas As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrContraer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrExpandir As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSaldo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrColumnaTipo As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents ctrPanelTransacciones As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrPanelExpandible As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ctrPanelHerramientas As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrHerramientaImprimirSaldo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrHerramientaUtileríasReimprimir As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSeparador4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrHerramientaNuevaRecepción As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrHerramientaNuevoEnvío As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAño As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
