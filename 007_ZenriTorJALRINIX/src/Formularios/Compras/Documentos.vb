' Declares the members of a purchasing documents form built on the CatalogForm template. These are
' the DevComponents editors for description, cost, subtotal, tax, total and sale price, the menu
' items that load a quotation, order, remission or invoice, and a few working fields.
Namespace Formularios.Compras
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The components container can be Nothing when no component needed one, so it is
            ' checked before disposal, and only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes sure the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' DoubleInput editors hold these amounts as Double values.
    ''' </summary>
    Friend WithEvents ctrTotal As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImpuesto As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSubTotal As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrCosto As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDescripción As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>
    ''' WithEvents lets each load-document menu item be wired to a handler through a Handles clause.
    ''' </summary>
    Friend WithEvents ctrCargarDocumentoCotización As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrCargarDocumentoPedido As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrCargarDocumentoRemisión As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrCargarDocumentoFactura As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ctrLblPrecioDeVenta As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPrecioDeVenta As DevComponents.Editors.DoubleInput

#Region " MyClass (Miembros de la Clase) "

    ' OBJETOS: Registros y configuraciones de trabajo
    Private objRegistrosSeries As List(Of ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries)


    ' VARIABLES: Almacenar valores temporales
    Private intTemporal As Integer
    ''' <summary>
    ''' Typed as Object, so any value read back from it needs a cast or late binding.
    ''' </summary>
    Private objTemporal As Object


#End Region

End Class
End Namespace
