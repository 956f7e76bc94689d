Namespace Formularios.Bancos
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cuentas
    Inherits Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Not (cbm Is Nothing) Then
                cbm.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private cbm As System.ComponentModel.IContainer

    Private WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Private WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Private WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Private WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Private WithEvents ctrBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
    Private WithEvents ctrPaís As Core.Forms.Controles.PhoneControl
    Private WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrNúmeroInterior As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents ctrNúmeroExterior As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents ctrCalle As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrTeléfono2 As Core.Forms.Controles.PhoneControl
    Private WithEvents ctrNombre As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents ctrTeléfono1 As Core.Forms.Controles.PhoneControl
    Private WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrEstado As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrCódigoPostal As Core.Forms.Controles.CódigoPostalControl
    Private WithEvents ctrMunicipio As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents ctrColonia As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents ctrCiudad As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrCódigo As Core.Forms.Controles.SearchTextBoxX
    Private WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrBanco As Core.Forms.Controles.SearchTextBoxX
    Private WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrReporte As DevComponents.Editors.IntegerInput
    Private WithEvents ctrFolio As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Private WithEvents LabelX12 As DevComponents.DotNetBar.LabelX

#Region "Variables Privadas"

#If False Then ' Cuentas (007): objRegistro es la propiedad de Cuentas.Pantalla.vb (una sola copia).
    Private WithEvents objRegistro As Global.ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Registro
#End If
    Private Identificador As Object

#End Region

End Class
End Namespace
