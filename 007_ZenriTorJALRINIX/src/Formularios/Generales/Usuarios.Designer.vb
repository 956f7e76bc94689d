Namespace Formularios.Generales
Partial Class Usuarios
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCódigo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrRestablecerContraseña As DevComponents.DotNetBar.ButtonX
    Private WithEvents ctrBarraMenúContextual As DevComponents.DotNetBar.Bar
    Private WithEvents ctrMenúContextualParámetros As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualParámetrosTodasLista As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualParámetrosNingunaLista As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualParámetrosTodasNodo As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualParámetrosNingunaNodo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrAyuda As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrSucursales As DevComponents.AdvTree.AdvTree
    Private WithEvents ctrColumnaSucursales As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector1 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
    Private WithEvents ctrParámetros As DevComponents.AdvTree.AdvTree
    Private WithEvents ctrColumnaAcción As DevComponents.AdvTree.ColumnHeader
    Private WithEvents ctrColumnaAddNew As DevComponents.AdvTree.ColumnHeader
    Private WithEvents ctrColumnaEdit As DevComponents.AdvTree.ColumnHeader
    Private WithEvents ctrColumnaDelete As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector2 As DevComponents.AdvTree.NodeConnector
    Friend WithEvents ElementStyle2 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSucursal As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrAccionesEspeciales As DevComponents.AdvTree.AdvTree
    Private WithEvents ctrColumnaAcciónEspecial As DevComponents.AdvTree.ColumnHeader
    Friend WithEvents NodeConnector3 As DevComponents.AdvTree.NodeConnector
End Class
End Namespace
