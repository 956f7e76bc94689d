Namespace Formularios.Generales.Configuración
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
    Friend WithEvents ctrTabControlPanelAvisos As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrAvisosContraseña As ZenriTor.Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAvisosUsuario As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAvisosSSL As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAvisosPuerto As DevComponents.Editors.IntegerInput
    Friend WithEvents ctrAvisosHost As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrAvisosDesde As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabItemAvisos As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelPlantillas As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrEditarPlantilla As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrPlantillas As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabItemPlantillas As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelGenerales As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrValidarClavesLada As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ctrBuscarColoniasAutomáticamente As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabItemGenerales As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrEnviarCorreo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrAvisosAsunto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabControlPanelFE As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemFE As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrFEContraseña As ZenriTor.Core.Forms.Controles.PasswordTextBoxX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFEArchivoCer As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFEArchivoKey As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrActualizarDNS As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEditarPlantillaWA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrPlantillasWA As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Comunes.Configuración.Registro
End Class
End Namespace
