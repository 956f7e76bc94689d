' Designer half of a partial WinForms class for a sales movements screen built on the CatalogForm
' template. It declares the DotNetBar and custom controls for date, client name, type, folio,
' amount, status and the save and cancel buttons. It also declares private state fields and the
' designer component container, and releases that container before the base form on disposal.
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta

Namespace Formularios.Ventas
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Movimientos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws,
        ' and the container is disposed only when disposing is True.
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

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses elsewhere in the partial class bind to these
    ''' controls' events.
    ''' </summary>
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrGuardar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As Core.Forms.Controles.ShadowPanel
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrEstatus As Core.Forms.Controles.FlashLabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrNombreCliente As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrTipo As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrFolio As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImporte As DevComponents.Editors.DoubleInput

#Region " Declaraciones "

    ' Objetos principales de la entidad.

    ' Variables Globales
    Private intTabIndex As Integer
    ''' <summary>
    ''' Reference fields such as this one start as Nothing until assigned.
    ''' </summary>
    Private objItemDataGridView As Object

    Private objAplicacionesColección As Database.Módulos.Ventas.Aplicaciones.Colección

    ' Propiedades
    Private blnCanCloseForm As Boolean
    Private blnExitBySave As Boolean
    Private strTitle As String
    Private blnSaved As Boolean

#End Region

End Class
End Namespace
