' Designer half of a catalog form built on CatalogForm: it declares the form's text, label and
' password controls and a Registro object, and releases the designer's component container when
' the form is disposed.
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Tools
Namespace Formularios.Ventas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Vendedores
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal, and the container may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ctrSucursal As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrContraseña As ZenriTor.Core.Forms.Controles.PasswordTextBoxX

    ''' <summary>
    ''' WithEvents lets Handles clauses react to this object's events, and assigning a new object
    ''' moves those handlers to it.
    ''' </summary>
    Private WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Ventas.Vendedores.Registro
End Class
End Namespace
