' Designer half of the Proveedores catalog form, built on CatalogForm. It declares the editing
' controls (RFC and trade-name text boxes, a credit-days integer input, search boxes for rubro,
' giro and tipo, and note and comment buttons), plus fields for related records and list state.
' Dispose releases the component container before the base form cleans up.
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Formularios
Imports ZenriTor.JALRINIX.Database

Namespace Formularios.Compras
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Proveedores
    Inherits Core.Forms.Templates.CatalogForm

    'Requerido por el Diseñador de Windows Forms
    Private clr As System.ComponentModel.IContainer

    'Requerido por el Diseñador de Windows Forms
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrToolAvisos As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrRubro As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrDíasDeCrédito As DevComponents.Editors.IntegerInput
    Friend WithEvents ctrRFC As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrGiro As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTipo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrToolComentarios As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrNombreComercial As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Rubro records come from Bancos configuration, while tipo and giro come from Compras
    ''' configuration.
    ''' </summary>
    Dim objRubro As Database.Módulos.Bancos.Configuración.Rubros.Registro

    Dim objTipo As Database.Módulos.Compras.Configuración.Tipos.Registro

    Dim objGiro As Database.Módulos.Compras.Configuración.Giros.Registro

    Dim ulCódigo As String

    ''' <summary>
    ''' Typed as Object, so any list type fits and member calls on it are late-bound.
    ''' </summary>
    Dim dtLista As Object
    Dim ulFiltro As String

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container may be Nothing, and it is touched only on explicit disposal, not
            ' during finalization.
            If disposing AndAlso clr IsNot Nothing Then
                clr.Dispose()
            End If
        Finally
            ' The Finally block runs base disposal even if the container's Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
