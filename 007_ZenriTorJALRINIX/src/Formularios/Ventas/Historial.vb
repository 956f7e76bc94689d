' Designer-side half of a history form built on the catalog template: it declares the date, type,
' balance and branch-switch controls, the expand and collapse buttons, and a per-client balance
' value, and it releases the designer's component container on disposal.
Namespace Formularios.Ventas
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Historial
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, and only when the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; reassigning a field moves those
    ''' handlers to the new instance.
    ''' </summary>
    Friend WithEvents ctrFechaInicial As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents ctrTítuloFechas As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrContraer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrExpandir As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTipo As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSaldo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTodasLasSucursales As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Saldo del cliente actual.
    ''' </summary>
    Private dbSaldo As Double

    Private DispararEventos As Object
End Class
End Namespace
