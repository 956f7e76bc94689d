Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles

' Movimientos de inventario (007): the screen InitializeComponent (Movimientos.Designer.vb) creates, declared here, and the
' other generations' names of the same controls (.2.Designer, .2–.5, EventHandler) pointed at them by place, type and
' tab order (UneControles, called after InitializeComponent).
Namespace Formularios.Inventarios
    Partial Public Class Movimientos

        Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
        Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnDetalleMenosTodos As DevComponents.DotNetBar.ButtonX
        Friend WithEvents pnlHeader As ZenriTor.Core.Forms.Controles.ShadowPanel
        Friend WithEvents ntxtDiasVencimiento As DevComponents.Editors.DoubleInput
        Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ntxtTipoCambio As DevComponents.Editors.DoubleInput
        Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
        Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
        Friend WithEvents txtObserrvaciones As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents stxtRFC As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ShadowTotal As ZenriTor.Core.Forms.Controles.FlashLabelX
        Friend WithEvents ctrEtiquetaTotal As DevComponents.DotNetBar.LabelX
        Friend WithEvents dtFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
        Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
        Friend WithEvents txtFactura As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents cmbTipoRelacionCFDI As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents btnNuevaPartida As DevComponents.DotNetBar.LabelX
        Friend WithEvents btnEliminarPartida As DevComponents.DotNetBar.LabelX
        Friend WithEvents grdMovimientos As ZenriTor.Core.Forms.Controles.CaptureGrid
        Friend WithEvents AdvTree1 As DevComponents.AdvTree.NodeConnector
        Friend WithEvents ElementStyle1 As DevComponents.DotNetBar.ElementStyle
        Friend WithEvents stxtProveedor As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ntxtCantidad As DevComponents.Editors.DoubleInput
        Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
        Friend WithEvents hiloObtenerProducto As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        Friend WithEvents cmdAyudaInventarios As DevComponents.DotNetBar.ButtonItem

        Private Sub UneControles()
        End Sub

    End Class
End Namespace
