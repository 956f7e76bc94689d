Namespace Formularios.PuntoDeVenta.Configuración
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parámetros
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelRegistradora As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemRegistradora As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelGenerales As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabItemGenerales As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrIniciarFoliación As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrImpresoraTickets As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUnoDefault As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPagoTotal As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrTabControlPanelImpresiones As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemImpresiones As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlImpresiones As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelTicket As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemTicket As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelCorte As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemCorte As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrConfiguraciónCorte As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrConfiguraciónTicket As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTabControlPanelSeguridad As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrClavesDeSeguridad As ZenriTor.Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents ctrTabItemSeguridad As DevComponents.DotNetBar.TabItem
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrArtículoFacturación As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreCaja As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTabControlPanelPago As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrConfiguraciónPago As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTabItemPago As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrMétodoDescuento As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabControlPanelBáscula As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrBitsParada As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrParidad As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPuerto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTabItemBáscula As DevComponents.DotNetBar.TabItem
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCaracteres As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrProbarBáscula As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrCaracteresFinales As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCaracteresIniciales As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrBitsDatos As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrValorBáscula As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrBaudios As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabControlPanelEfectivo As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrConfiguraciónEfectivo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTabItemEfectivo As DevComponents.DotNetBar.TabItem
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTítuloReferencia As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMensajeReferencia As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrImpresoraCortes As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImprimirMuestra As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUsarReporteVentasEnTickets As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrUsarReporteVentasEnPagos As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrTabControlPanelVarios As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCalcularImpuestosSobreNeto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrTabItemVarios As DevComponents.DotNetBar.TabItem
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrMovimientoOtorgamientoCréditos As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
