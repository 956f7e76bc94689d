' Designer-side part of a catalog form: it declares the form's period buttons, label, balance text
' box and print button, frees designer-held components when the form is disposed, and keeps
' private state for a balance, a lock object, two flags and a module string.
Imports DevComponents.AdvTree
Imports ZenriTor.Core
Imports ZenriTor.Core.Exceptions
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Resultados
Imports ZenriTor.JALRINIX.Database
Imports Stimulsoft.Report.Events

Namespace Formularios.Cooperativas

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Transacciones
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' On the finalizer path disposing is False, so managed components are left alone.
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
    ''' WithEvents lets Handles clauses in other parts of this partial class bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents ctrMes As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSemana As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrDía As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrSaldoPeriodo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrHerramientaImprimirCorteDiario As DevComponents.DotNetBar.ButtonX

#Region "Variables"

    ''' <summary>
    ''' These fields start at their defaults (0, Nothing, False, Nothing) until code assigns them.
    ''' </summary>
    Private decSaldo As Double
    Private objLock As Object
    Private blnCargado As Boolean
    Private blnTodos As Boolean
    Private strModulo As String

#End Region

End Class

End Namespace
