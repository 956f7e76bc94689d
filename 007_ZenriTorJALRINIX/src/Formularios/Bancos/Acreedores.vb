' Designer partial of a catalog form that releases its component container before base disposal,
' and declares a label, a button, a search text box and two private fields for a registration
' document and its title.
Imports System.ServiceModel
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos.Compras

Imports ZenriTor.JALRINIX.Database.Módulos.Bancos

Namespace Formularios.Bancos
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Acreedores
    Inherits Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added no components, and disposing is
            ' False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so base disposal still runs even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrToolAvisos As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrRubro As Core.Forms.Controles.SearchTextBoxX

    Private objDocumentoRegistro As Object
    Private tituloDocumentoRegistro As String

End Class
End Namespace
