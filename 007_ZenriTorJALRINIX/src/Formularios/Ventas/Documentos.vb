' Declares part of a Windows Forms sales document form built on the catalog form template. It
' disposes the designer's component container and declares WithEvents fields for DotNetBar labels,
' numeric inputs for price, subtotal, tax, withheld amounts, discount and total, a description
' box, a discount button, and menu items for loading a quotation, order, delivery note or invoice.
' It also declares private fields that hold the form's state.
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Database.Utilidades

Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Utilidades
Imports DevComponents.DotNetBar.Controls

Namespace Formularios.Ventas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Documentos
    Inherits Templates.CatalogForm

    'Descartar reemplazos de formulario para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs if disposing the components
        ' throws.
        Try
            ' Components are released only on explicit disposal, when disposing is True, and only
            ' if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on every path, so the base form always releases its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and Friend access
    ''' makes them reachable from anywhere in the assembly.
    ''' </summary>
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTotal As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImpuesto As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSubTotal As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrPrecio As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDescripción As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrEtiquetaDescuento As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDescuento As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrAgregarDescuento As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrISRRetenido As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrIVARetenido As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrCargarDocumentoCotización As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrCargarDocumentoPedido As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrCargarDocumentoRemisión As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrCargarDocumentoFactura As DevComponents.DotNetBar.ButtonItem

#Region " Variables Privadas "
    Private mlstlistadoDeSeries As List(Of ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries)
    Private mintPartePrimariaFolio As Integer
    Private mvntTag As Object
    Private mblnEsDocumentoPendiente As Boolean
#End Region

End Class
End Namespace
