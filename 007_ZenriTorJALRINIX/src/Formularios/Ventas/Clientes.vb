' Declares the designer-generated half of a catalog form built on CatalogForm, holding controls
' for credit days, RFC, trade name, price list, IVA and ISR retentions, tax regime, business line
' and type. It also holds database record objects for parameters, type, business line and tax
' regime, plus shared text, value and key fields. Dispose releases the designer's component
' container before handing cleanup to the base form.
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes

Namespace Formularios.Ventas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Clientes
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' The container is released only on an explicit dispose, not from the finalizer, and
            ' is skipped when no components were ever added.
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
    ''' Instantiated at declaration, so this button exists from construction, unlike the other
    ''' control fields, which start as Nothing until assigned.
    ''' </summary>
    Friend WithEvents ctrToolAvisos As New DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' IntegerInput limits credit days to whole numbers.
    ''' </summary>
    Friend WithEvents ctrDíasDeCrédito As DevComponents.Editors.IntegerInput
    Friend WithEvents ctrRFC As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrGiro As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTipo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrToolComentarios As New DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrNombreComercial As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrListaDePrecios As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' DoubleInput lets the retention hold fractional values.
    ''' </summary>
    Friend WithEvents ctrRetenciónIVA As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRetenciónISR As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrRégimenFiscal As ZenriTor.Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents ctrToolEspeciales As New DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX

#Region " REGISTRO "

    ''' <summary>
    ''' These database records start as Nothing and stay empty until the form code fills them.
    ''' </summary>
    Private objParámetros As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Parámetros.Registro
    Private objTipo As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro
    Private objGiro As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro
    Private objRégimenFiscal As ZenriTor.JALRINIX.Database.Módulos.Sat.RégimenFiscal.Registro

#End Region

    Private strTexto As String
    Private objValor As Object
    Private strClave As String

End Class
End Namespace
