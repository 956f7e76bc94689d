Imports System.Threading
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Reportes
''' <summary>
''' Con esta ventana visualizamos los reportes, es capaz de interactuar con Stimulsoft Report
''' </summary>
Public Class Visualizador
  Inherits Core.Forms.Templates.CatalogForm

  ''' <summary>
  ''' Hilo en el que se genera el reporte
  ''' </summary>
  Private GenerarReporte As Thread = Nothing

#Region "Constructores"
  ''' <summary>
  ''' Constructor básico por omisión
  ''' </summary>
  Public Sub New()
    MyBase.New()
    'Esta llamada es exigida por el diseñador de Windows Forms y no se debe quitar
    InitializeComponent()
    'Cambiamos el estilo de lo que muestra el control del Stimulsoft Report
    CType(ctrVisualizador.Controls("panelPages").Controls("panelForScrollButtons"), Stimulsoft.Report.Viewer.StiThumbsControl).Width = 200
    ' Gives the report viewer the same DotNetBar style and Metro colours as the rest of the
    ' application.
    Stimulsoft.Controls.Win.DotNetBar.StyleManager.Style = DevComponents.DotNetBar.StyleManager.Style
    Stimulsoft.Controls.Win.DotNetBar.StyleManager.MetroColorGeneratorParameters = New Stimulsoft.Controls.Win.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(DevComponents.DotNetBar.StyleManager.MetroColorGeneratorParameters.CanvasColor, DevComponents.DotNetBar.StyleManager.MetroColorGeneratorParameters.BaseColor)

    'La pantalla ocupará todo el ancho y alto de la pantalla de trabajo (debe ser parecido al Switch)
    Dim intWidth As Integer = CType(Screen.FromControl(VariablesGlobales.usApplication.MainForm).WorkingArea.Width * 0.95, Integer)
    Dim intHeight As Integer = CType(Screen.FromControl(VariablesGlobales.usApplication.MainForm).WorkingArea.Height * 0.95, Integer)
    Me.Size = New System.Drawing.Size(intWidth, intHeight)
    ' Replaces the designer's CenterParent, so the enlarged window is centred on the screen.
    Me.StartPosition = FormStartPosition.CenterScreen

    'Aquí se detecta qué controles fueron agregados de manera manual al formulario y qué variables de entorno
    'provengan de otros formularios de su despliegue
    Me.InicializaControles()

    'Es para actualizar en control de la barra de progreso
    Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
  End Sub
#End Region

#Region "Propiedades"
  ''' <summary>
  ''' Registro que se utiliza para obtener la información del reporte a generar
  ''' </summary>
  Public WithEvents objRegistro As Database.Módulos.Comunes.Reportes.Registro
#End Region

#Region "Control de Eventos"
  ''' <summary>
  ''' Controla los eventos del Formulario Visualizar los reportes de impresion
  ''' </summary>
  Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    'Actualiza el estado inicial del registro que está siendo visualizado y las acciones disponibles
    'Visualiza el nombre del reporte a visualizar
    If objRegistro.Nombre.Length > 40 Then
      ' Names over 40 characters show their first 40 plus "...", so a 50-character name shows as
      ' 43 characters.
      ctrStatusBarRegistro.Text = objRegistro.Nombre.Substring(0, 40) & "..."
    Else
      ctrStatusBarRegistro.Text = objRegistro.Nombre
    End If
    ctrStatusBarRegistro.Visible = True
    'Actualiza lo que se visualiza
    Me.ctrStatusBar.RecalcLayout()
    Me.Cursor = Cursors.WaitCursor
    'Configuramos la lista de acciones específicas que contiene el usuario
    AccionesEspeciales = VariablesGlobales.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
    'Configuramos las acciones permitidas
    CanAddNew = Not VariablesGlobales.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
    CanEdit = Not VariablesGlobales.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
    CanDelete = Not VariablesGlobales.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
    'Agrega los controles que se deben bloquear al transcurrir cualquier operación con la base de datos
    ControlesABloquear.Add(ctrPanelWorkArea)
    ' These panels are locked during database operations and unlocked when rendering ends or is
    ' stopped.
    ControlesABloquear.Add(ctrButtonsBar)
    'Se actualizan los cambios
    Me.Show()
    Me.Refresh()
  End Sub
  Private Sub ParámetrosColumna_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
    Me.ChangeProgresoControl(True, True)
    Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
    ' Compile runs on the UI thread and blocks it, so the progress controls are painted before it
    ' starts.
    Me.Refresh()
    ctrCompilandoProgress.Text = Constantes.MensajeGenerandoReporte
    ctrCompilandoProgress.Visible = True
    ctrCompilandoLabel.Visible = True
    Me.Refresh()
    'Se compila el reporte que hay que generar
    ctrVisualizador.Report.Compile()
    ctrVisualizador.Report.StopBeforePage = 1
    'El reporte se genera en un hilo aparte
    GenerarReporte = New Thread(AddressOf GenerarReporteAsíncrono)
    ' Rendering runs on its own thread so the window keeps responding and the Cancel button can
    ' stop it.
    GenerarReporte.Start()
  End Sub
  Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ''Para detectar si se intenta detener la generación del reporte
    'Más adelante, no permite cerrarse el cuadro aunque se haya pedido guardar
    If ctrBackgroundWorker.IsBusy Then e.Cancel = True : Return

    ' The first close request while rendering only stops the report and keeps the window open; a
    ' second request closes it.
    Dim hiloReporte As Thread = GenerarReporte
    If Not hiloReporte Is Nothing Then
      If hiloReporte.IsAlive Then
        'Aborta el reporte que estaba siendo generado
        hiloReporte.Interrupt()
        ' Setting IsStopped asks the render loop to end early, so the pages already made stay
        ' visible.
        Me.ctrVisualizador.Report.IsStopped = True
        e.Cancel = True
        ' Dropping the reference makes the next close skip this branch even if the thread has not
        ' exited yet.
        GenerarReporte = Nothing
        Me.ctrVisualizador.PageViewMode = Stimulsoft.Report.Viewer.StiPageViewMode.Continuous
        Me.ctrVisualizador.SetZoomPageWidth()
        Me.ctrCompilandoProgress.Visible = False
        Me.ctrCompilandoLabel.Visible = False
        Try
          Me.DesbloquearControles(True)
          Me.ChangeProgresoControl(False, True)
          Me.ChangeNotificación(Traducciones.MensajeListoParaUsar)
        Catch ex As Exception
        End Try

        'Desbreo el control del cursor
        Cursor = Cursors.Default
        'Enfoca el control
        ctrVisualizador.Focus()

        Return
      End If
    End If

    If Me.Modificado Then
      ' Only an explicit Yes lets the window close; the default button is No.
      If Mensajes.ShowNotSaveMessage(Me, "JALRINIX", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, Traducciones.MensajeGotoClose, True, Nothing, 0).Resultado <> DialogResult.Yes Then
        e.Cancel = True
      End If
    End If
  End Sub

  Private Sub Me_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
  End Sub

  Private Sub Me_ToolBarItemActionChange(ByVal Clave As String) Handles MyBase.ToolBarItemActionChange
  End Sub


  ''' <summary>
  ''' Permite actualizar el estado de las acciones posibles al elemento seleccionado
  ''' </summary>
  ''' <param name="Guardar">Para guardar en la base de datos el elemento seleccionado</param>
  ''' <param name="Cerrar">Para cerrar la ventana de captura de datos</param>
  ''' <param name="Nuevo">Para agregar en la base de datos un nuevo elemento</param>
  ''' <param name="Editar">Para editar el elemento seleccionado</param>
  ''' <param name="Eliminar">Para eliminar el elemento seleccionado de la base de datos</param>
  ''' <param name="Buscar">Para buscar elementos en la base de datos</param>
  ''' <param name="Imprimir">Para imprimir los reportes a partir</param>
  Private Sub DefineAcciones(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True,
                             Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True,
                             Optional ByVal Imprimir As Boolean = True)
    'Asigna las propiedades de cada elemento de la barra de acciones
    ctrToolItemSave.Enabled = Guardar
    ctrToolItemClose.Enabled = Cerrar
    ' The Cancel button is enabled and disabled together with the Close item.
    ctrCancelar.Enabled = ctrToolItemClose.Enabled
    ' Hidden toolbar items stay disabled whatever value is passed.
    ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
    ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
    ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
    ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
    ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
  End Sub

  ''' <summary>
  ''' Actualiza la barra de progreso mientras se genera el reporte
  ''' </summary>
  Private Sub Reporte_Rendering(sender As Object, e As EventArgs)
    ctrCompilandoProgress.Value = ctrVisualizador.Report.ProgressOfRendering
    ' From 98% on, the status text is cleared and not redrawn, so the bar shows only its fill
    ' while rendering finishes.
    If ctrVisualizador.Report.ProgressOfRendering >= 98 Then
      ctrCompilandoProgress.Text = ""
      Return
    End If
    ctrCompilandoProgress.Text = ctrVisualizador.Report.StatusString
  End Sub

  ''' <summary>
  ''' Genera el reporte fuera del hilo principal
  ''' </summary>
  Private Sub GenerarReporteAsíncrono()
    ' CompiledReport exists only after Compile in the Shown handler, so this thread must start
    ' after compilation.
    AddHandler ctrVisualizador.Report.CompiledReport.Rendering, AddressOf Reporte_Rendering
    Dim errorReporte As Exception = Nothing
    Try
      ' False keeps Stimulsoft's own progress window hidden; the bar in the buttons bar reports
      ' progress instead.
      ctrVisualizador.Report.Render(False)
    Catch ex As ThreadInterruptedException
    Catch ex As Exception
      errorReporte = ex
    End Try
    ' Clearing the reference tells FormClosing that rendering is no longer running, so the next
    ' close goes on to the unsaved-changes check.
    GenerarReporte = Nothing
    ' The window may be closed before rendering ends; then nothing is left to update.
    Try
      Me.BeginInvoke(New MethodInvoker(Sub()
        Me.ctrVisualizador.PageViewMode = Stimulsoft.Report.Viewer.StiPageViewMode.Continuous
        Me.ctrVisualizador.SetZoomPageWidth()
        Me.ctrCompilandoProgress.Visible = False
        Me.ctrCompilandoLabel.Visible = False
        ' Failures while unlocking controls or updating the status are ignored, so the cursor and
        ' focus are still restored.
        Try
          Me.DesbloquearControles(True)
          Me.ChangeProgresoControl(False, True)
          Me.ChangeNotificación(If(errorReporte Is Nothing, Traducciones.MensajeListoParaUsar, errorReporte.Message))
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
        'Enfoca el control
        ctrVisualizador.Focus()
        If errorReporte IsNot Nothing Then
          MessageBox.Show(Me, errorReporte.Message, "JALRINIX", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
      End Sub))
    Catch ex As InvalidOperationException
    Catch ex As ThreadInterruptedException
      ' FormClosing interrupted the render and has already restored the window.
    End Try
  End Sub
#End Region

#Region "Botones"
  ''' <summary>
  ''' Cancela la carga de nuevos elementos que estaba siendo generado
  ''' </summary>
  Private Sub ctrCancelar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click
    If Not CBool(sender.DialogResult) Then
      If sender Is ctrCancelar Then
        Me.DialogResult = DialogResult.Cancel
      End If
    End If
  End Sub
#End Region
End Class
End Namespace
