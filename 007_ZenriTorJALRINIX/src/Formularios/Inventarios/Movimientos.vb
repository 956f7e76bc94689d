Option Explicit On
Option Strict On

Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Database

Namespace Formularios.Inventarios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Movimientos
    Inherits Core.Forms.Templates.CatalogForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ctrLblPrecioDeVenta As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Obtiene o establece la lista de las series capturadas.
    ''' </summary>
    Private lstSeries As List(Of Global.ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries)

    ''' <summary>
    ''' Obtiene o establece la posición del elemento seleccionado.
    ''' </summary>
    Private intPosiciónSeleccionada As Integer

    ''' <summary>
    ''' Guarda el valor anterior seleccionado.
    ''' </summary>
    Private objValorAnterior As Object

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skip this when disposing is False, because the call then comes from the finalizer
            ' and other managed objects may already be gone. The null check covers the case where
            ' no designer component was ever added to the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Keep this in the Finally block so the base class still frees its resources even if
            ' disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
