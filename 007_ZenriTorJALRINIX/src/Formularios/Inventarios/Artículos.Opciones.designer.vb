Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles
Namespace Formularios.Inventarios
Partial Class Artículos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEsPaquete As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrInventariable As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrModificable As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrToolDescripción As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrToolSucursal As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrToolPaquete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrToolPrecios As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrClasificación As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrMarca As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrControlDeSeries As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEtiquetable As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrLongitudDeSerie As DevComponents.Editors.IntegerInput
    Friend WithEvents ctrToolMárgenes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrBloquearMovimientos As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMensajePrecios As ZenriTor.Core.Forms.Controles.FlashLabelX
    Friend WithEvents ctrToolEspeciales As DevComponents.DotNetBar.ButtonX

    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
    Private WithEvents objImpuestosCompra As ZenriTor.JALRINIX.Database.Módulos.Generales.Impuestos.Colección
    Private WithEvents objImpuestosVenta As ZenriTor.JALRINIX.Database.Módulos.Generales.Impuestos.Colección

End Class
End Namespace
