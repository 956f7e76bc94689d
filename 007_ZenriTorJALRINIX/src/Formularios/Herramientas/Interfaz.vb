' Declares the designer-side part of a catalog form laid out as a sequence of steps. It holds a
' progress-steps control with four step items, a tab control with four panels and tab items
' numbered to match those steps, back, next and cancel buttons, text labels for the pages, and a
' background worker. It also keeps three colors and a counter, and releases the designer's
' component container when the form is disposed.
Namespace Formularios.Herramientas
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Interfaz
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    'Requerido por el Diseñador de Windows Forms
    Private dwm As System.ComponentModel.IContainer
    Friend WithEvents ctrButtonsBar As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrCancelar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSiguiente As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrShadowPanel As ZenriTor.Core.Forms.Controles.ShadowPanel
    Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend WithEvents ctrProgreso As DevComponents.DotNetBar.ProgressSteps
    Friend WithEvents ctrProgreso1 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrProgreso2 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrProgreso3 As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrAtrás As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrTabControl As DevComponents.DotNetBar.TabControl
    Friend WithEvents ctrTabControlPanelProgreso1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelProgreso3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso3 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrTabControlPanelProgreso2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrTabItemProgreso2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents ctrIntroducción As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrGenerarCSV As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImportarCSV As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrImportarMensaje As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrProgresoFinal As DevComponents.DotNetBar.StepItem
    Friend WithEvents ctrTabControlPanelProgresoFinal As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents ctrFinalizado As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTabItemProgresoFinal As DevComponents.DotNetBar.TabItem

#Region "Declaraciones"

    ''' <summary>
    ''' Three colors named for pending, processing and finished states, plus a counter. Nothing here
    ''' assigns them, so they start as Color.Empty and zero.
    ''' </summary>
    Dim ctrEstadoSatColorPendiente As Color
    Dim ctrEstadoSatColorProcesando As Color
    Dim ctrEstadoSatColorTerminado As Color
    Dim ctrContador As Integer

#End Region

    ''' <summary>
    ''' Marks the method as non-user code, so the debugger steps over it by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class disposal still runs if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing is True) and
            ' only when it exists. A finalizer-driven call skips it.
            If disposing AndAlso dwm IsNot Nothing Then
                dwm.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
