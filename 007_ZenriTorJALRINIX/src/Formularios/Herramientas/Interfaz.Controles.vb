Namespace Formularios.Herramientas
''' <summary>
''' Interfaz: the controls that the designer (Interfaz.designer.vb) creates, declared under its names, and the names the
''' other pieces use for the same controls (Interfaz.vb, .Formulario: ctrSiguiente/ctrAtrás/ctrProgreso…; .Manejadores: btnAvanzar/ctrStepToolBar/
''' ctrTabEstilo…; .SegundoPlano/.OperaciónTerminada: LabelInfo/bgwProceso…), pointed at them by UneControles after InitializeComponent, which also attaches
''' the handlers that nothing attached. Screen (by place): steps 1..4 on top (ctrProgressSteps), a tab per step below
''' (introduction, export, import, finished) and the bottom bar Anterior | Próximo | Aceptar (cancel).
''' </summary>
Partial Public Class Interfaz

    Private components As System.ComponentModel.IContainer
    Friend ctrPanelBotones As DevComponents.DotNetBar.PanelEx
    Friend ctrButtonPróximo As DevComponents.DotNetBar.ButtonX
    Friend ctrButtonAceptar As DevComponents.DotNetBar.ButtonX
    Friend ctrButtonAnterior As DevComponents.DotNetBar.ButtonX
    Friend ctrTabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend ctrTabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend ctrTabControlPanel4 As DevComponents.DotNetBar.TabControlPanel
    Friend ctrTabControlPanelProcesando As DevComponents.DotNetBar.TabControlPanel
    Friend ctrLabelX1 As DevComponents.DotNetBar.LabelX
    Friend ctrLabelX2 As DevComponents.DotNetBar.LabelX
    Friend ctrLabelX3 As DevComponents.DotNetBar.LabelX
    Friend ctrLabelX4 As DevComponents.DotNetBar.LabelX
    Friend ctrLabelX5 As DevComponents.DotNetBar.LabelX
    Friend ctrTabItem1 As DevComponents.DotNetBar.TabItem
    Friend ctrTabItem2 As DevComponents.DotNetBar.TabItem
    Friend ctrTabItemLlenado As DevComponents.DotNetBar.TabItem
    Friend ctrTabItemProcesando As DevComponents.DotNetBar.TabItem
    Friend ctrProgressSteps As DevComponents.DotNetBar.ProgressSteps
    Friend ctrStepItemCargarClientes As DevComponents.DotNetBar.StepItem
    Friend ctrStepItemCargarTiposDocumentos As DevComponents.DotNetBar.StepItem
    Friend ctrStepItemCargarProveedores As DevComponents.DotNetBar.StepItem
    Friend ctrStepItemCargarDocumentos As DevComponents.DotNetBar.StepItem

    ' Names of the other pieces for the same controls.
    Friend ctrStepToolBar As DevComponents.DotNetBar.ProgressSteps
    Friend ctrTabEstilo As DevComponents.DotNetBar.TabControl
    Friend tabGeneral As DevComponents.DotNetBar.TabItem
    Friend tabDocumentos As DevComponents.DotNetBar.TabItem
    Friend tabTrabajando As DevComponents.DotNetBar.TabItem
    Friend btnRetroceder As DevComponents.DotNetBar.ButtonX
    Friend btnAvanzar As DevComponents.DotNetBar.ButtonX
    Friend btnCancelar As DevComponents.DotNetBar.ButtonX
    Friend bgwProceso As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
    Friend LabelInfo As DevComponents.DotNetBar.LabelX
    Friend tabCentralInterfaz As DevComponents.DotNetBar.TabControl
    Friend SuperTabItem_Notificación As DevComponents.DotNetBar.ButtonX
    Friend SuperLabelItem_Notificación_ProcesoActual As DevComponents.DotNetBar.LabelX

    ''' <summary>Points every piece's name at the control the designer built and attaches the handlers.</summary>
    Private Sub UneControles()
        dwm = components
        ctrButtonsBar = ctrPanelBotones
        ctrSiguiente = ctrButtonPróximo : btnAvanzar = ctrButtonPróximo : SuperTabItem_Notificación = ctrButtonPróximo
        ctrAtrás = ctrButtonAnterior : btnRetroceder = ctrButtonAnterior
        ctrCancelar = ctrButtonAceptar : btnCancelar = ctrButtonAceptar
        ctrProgreso = ctrProgressSteps : ctrStepToolBar = ctrProgressSteps
        ctrProgreso1 = ctrStepItemCargarClientes
        ctrProgreso2 = ctrStepItemCargarTiposDocumentos
        ctrProgreso3 = ctrStepItemCargarProveedores
        ctrProgresoFinal = ctrStepItemCargarDocumentos
        ctrTabEstilo = ctrTabControl : tabCentralInterfaz = ctrTabControl
        ctrTabItemProgreso1 = ctrTabItemLlenado : ctrTabControlPanelProgreso1 = ctrTabControlPanel4 : tabGeneral = ctrTabItemLlenado
        ctrTabItemProgreso2 = ctrTabItem1 : ctrTabControlPanelProgreso2 = ctrTabControlPanel1 : tabDocumentos = ctrTabItem1
        ctrTabItemProgreso3 = ctrTabItem2 : ctrTabControlPanelProgreso3 = ctrTabControlPanel2
        ctrTabItemProgresoFinal = ctrTabItemProcesando : ctrTabControlPanelProgresoFinal = ctrTabControlPanelProcesando : tabTrabajando = ctrTabItemProcesando
        ctrIntroducción = ctrLabelX3
        ctrGenerarCSV = ctrLabelX1
        ctrImportarCSV = ctrLabelX4
        ctrImportarMensaje = ctrLabelX2 : LabelInfo = ctrLabelX2 : SuperLabelItem_Notificación_ProcesoActual = ctrLabelX2
        ctrFinalizado = ctrLabelX5
        bgwProceso = ctrBackgroundWorker

        AddHandler bgwProceso.DoWork, AddressOf Tarea_DoWork
        AddHandler bgwProceso.RunWorkerCompleted, AddressOf BackgroundWorker_RunWorkerCompleted
        AddHandler ctrTabEstilo.SelectedTabChanged, AddressOf ctrTabEstilo_TabStripTabChanged
        For Each Botón As DevComponents.DotNetBar.ButtonX In {btnRetroceder, btnAvanzar, btnCancelar}
            AddHandler Botón.Click, AddressOf Botones_Click
        Next
        For Each Etiqueta As DevComponents.DotNetBar.LabelX In {ctrLabelX1, ctrLabelX2, ctrLabelX3, ctrLabelX4, ctrLabelX5}
            AddHandler Etiqueta.MarkupLinkClick, AddressOf ctrLinkScript_MarkupLinkClick
        Next
        ActualizarClase()
    End Sub

    ''' <summary>.OperaciónTerminada's names of the base's progress switch: show/hide (Visible) and the wait cursor (ChangeCursor).</summary>
    Private Overloads Sub ChangeProgresoControl(CambiarModoProgresoNormal As Boolean, CambiarValorMinimoProgreso As Boolean)
        MyBase.ChangeProgresoControl(CambiarModoProgresoNormal, CambiarValorMinimoProgreso)
    End Sub

    ''' <summary>.OperaciónTerminada's name of the base's unlock (with the control box).</summary>
    Private Overloads Sub DesbloquearControles(Desbloquear As Boolean)
        MyBase.DesbloquearControles(Desbloquear)
    End Sub

    ''' <summary>.OperaciónTerminada's name for showing the current step (.Manejadores's ActualizarClase).</summary>
    Private Sub MostrarProgresoActual()
        ActualizarClase()
    End Sub

End Class
End Namespace
