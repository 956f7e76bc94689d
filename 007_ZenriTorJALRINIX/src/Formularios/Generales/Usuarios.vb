' Designer-generated part of a form derived from CatalogForm. It frees the designer's component
' container when the form is disposed, declares the WithEvents controls the form uses (a switch,
' labels, a button, a panel and a special combo box) and holds two private fields.
Imports System.Data.SqlClient
Imports DevComponents.AdvTree
Imports ZenriTor.Core
Imports ZenriTor.Core.Base
Imports ZenriTor.Core.Forms.Alerts
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Usuarios

Namespace Formularios.Generales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Usuarios
    Inherits CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only when disposing is True, and only if the
            ' designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so base disposal still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ElementStyle3 As DevComponents.DotNetBar.ElementStyle
    Friend WithEvents ctrAccesoTodasSucursales As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCopiarParámetros As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrPanelInformación As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrInformación As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrGrupo As Core.Forms.Controles.SpecialComboBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX

#Region " Declaraciones "

    ''' <summary>
    ''' Not initialized here, so it is Nothing until assigned.
    ''' </summary>
    Private lstObjetos As List(Of String)

    Private bgwResultado As Object

#End Region

End Class
End Namespace
