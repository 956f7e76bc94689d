Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports MySql.Data.MySqlClient
Imports Templates = ZenriTor.Core.Forms.Templates
Namespace Formularios.Generales
''' <summary>
''' Catalog form for ten tax rates. It loads them on the worker, shows them read-only, and lets
''' authorized users edit rates 2 to 10 and save them.
''' </summary>
Public Class Impuestos
  Inherits ZenriTor.Core.Forms.Templates.CatalogForm
  ''' <summary>
  ''' This is replaced by a new instance on every load and filled on the worker thread. The UI reads
  ''' it only after the worker completes.
  ''' </summary>
  Public WithEvents objColección As Database.Módulos.Generales.Impuestos.Colección
  Public Sub New()

    ' Llamada necesaria para el diseñador.
    InitializeComponent()

    ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    InicializaControles()
  End Sub
#Region "Inicialización del Formulario"
  Private Sub Impuestos_Load(ByVal sender As Object,
                                ByVal e As EventArgs) _
                            Handles Me.Load
    'Mostrando el cursor en modo de reloj de arena
    Me.Cursor = Cursors.WaitCursor
    'Solo las acciones especiales del usuario de trabajo
    Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
    'Todas las acciones de agregar son bloqueadas, esto para no dar permitir agregar partidas en conceptos donde el usuario no tiene asignado el parámetro para la operación ingesar
    Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
    ' A listed parameter removes the permission. CanEdit is True only when ParámetroEditar is
    ' absent from the user's action parameters.
    Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
    Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
    'Agregando los controles a bloquear
    Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
    Me.ControlesABloquear.Add(Me.ctrButtonsBar)
    'Modificando las propiedades del formulario
    Me.FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Selección
    SetControlModeView()
    ' The form is shown and painted here so it is visible before Shown starts the background load.
    Me.Show()
    Me.Refresh()
  End Sub
#End Region
#Region "Eventos del formulario"
  Private Sub Impuestos_Shown(ByVal sender As Object,
                              ByVal e As System.EventArgs) _
                          Handles Me.Shown
    'Se bloquean los controles
    BloquearControles(True)
    'Mostrar el widget de la barra de progreso de la operación
    ChangeProgresoControl(True, True)
    'Se carga la notificación inicial de la acción
    ChangeNotificación(Constantes.MensajeCargandoInformación)
    'Se actualiza la imagen del formulario
    Me.Refresh()
    'Se carga la tarea en backgroundworker que obtendrá la lista de elementos
    'Declarando los argumentos de la operación
    Dim Argumentos = New BackgroundWorker.Argumentos With {
      .Operación = BackgroundWorker.OperacionesEnum.CargandoInformación
      }
    'Iniciando la tarea del BackgroundWorker
    If ctrBackgroundWorker.IsBusy = False Then
      ' If the worker is already busy, no load starts, and the controls locked above stay locked
      ' until that task completes.
      ctrBackgroundWorker.RunWorkerAsync(Argumentos)
    End If
  End Sub
  Private Sub Impuestos_KeyPress(ByVal sender As Object,
                                ByVal e As Windows.Forms.KeyPressEventArgs) _
                            Handles Me.KeyPress
    Select Case e.KeyChar
      ' Enter is consumed and turned into a Tab, so it moves between the rate fields instead of
      ' triggering a form button.
      Case ControlChars.Cr
        'Cancel the beep. 
        e.Handled = True
        'Determinar si el control activo es la Clave
        Select Case True
          Case Me.ActiveControl Is ctrImpuesto1
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          Case Me.ActiveControl Is ctrImpuesto2
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          Case Me.ActiveControl Is ctrImpuesto3
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          Case Me.ActiveControl Is ctrImpuesto4
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          Case Me.ActiveControl Is ctrImpuesto5
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          Case Me.ActiveControl Is ctrImpuesto6
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          Case Me.ActiveControl Is ctrImpuesto7
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          Case Me.ActiveControl Is ctrImpuesto8
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          Case Me.ActiveControl Is ctrImpuesto9
            'Junto con el método El procedimiento de validación del control 
            'aseguramos que el foco no abandona el control.
            Me.ProcessTabKey(True)
          ' Enter on the last rate wraps back to the second rate and skips the first, which is
          ' never enabled.
          Case Me.ActiveControl Is ctrImpuesto10
            ctrImpuesto2.Focus()
        End Select
    End Select
  End Sub
  Private Sub Impuestos_FormClosing(ByVal sender As Object,
                                    ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                Handles Me.FormClosing
    'Si el formulario aún está corriendo alguna tarea en un hilo
    If ctrBackgroundWorker.IsBusy = True Then
      ' Closing is refused while the worker runs, because its completion handler still updates the
      ' controls and the collection.
      e.Cancel = True
      Exit Sub
    Else
      'Verificando si el formulario no se ha guardado, preguntando si realmente se quiere cerrar sin guardar
      If MyBase.Modificado = True Then
        ' Closing with unsaved changes needs an explicit Yes. Button2, which is No, is the
        ' default, so pressing Enter keeps the form open.
        If Mensajes.ShowNotSaveMessage(Me,
                                       "¿ Cerrar sin grabar ?",
                                       True,
                                       MessageBoxButtons.YesNo,
                                       MessageBoxDefaultButton.Button2,
                                       False,
                                       Constantes.FormatoFecha,
                                       True,
                                       Nothing,
                                       0).Resultado <> Windows.Forms.DialogResult.Yes Then
          e.Cancel = True
          Exit Sub
        End If
      End If
    End If
  End Sub
#End Region
#Region "Acciones del formulario"
  ''' <summary>
  ''' Sets which rate fields are enabled and which values they show according to FormularioAcción.
  ''' Selección zeroes the fields, Edición enables rates 2 to 10, and Elemento loads the
  ''' collection's factors.
  ''' </summary>
  Private Sub SetControlModeView()
    'En base al tipo de opcíón configuramos como se verá el formulario
    Select Case MyBase.FormularioAcción
      Case Templates.CatalogForm.FormularioAcciónEnum.Selección
        'Modificando el estado de los controles ToolBar
        SetControlModeTool(False, True, False, False, False, False, False)
        'Modificando el estado de los controles del formulario
        ctrImpuesto1.Enabled = False
        ctrImpuesto2.Enabled = False
        ctrImpuesto3.Enabled = False
        ctrImpuesto4.Enabled = False
        ctrImpuesto5.Enabled = False
        ctrImpuesto6.Enabled = False
        ctrImpuesto7.Enabled = False
        ctrImpuesto8.Enabled = False
        ctrImpuesto9.Enabled = False
        ctrImpuesto10.Enabled = False

        ctrImpuesto1.Value = 0
        ctrImpuesto2.Value = 0
        ctrImpuesto3.Value = 0
        ctrImpuesto4.Value = 0
        ctrImpuesto5.Value = 0
        ctrImpuesto6.Value = 0
        ctrImpuesto7.Value = 0
        ctrImpuesto8.Value = 0
        ctrImpuesto9.Value = 0
        ctrImpuesto10.Value = 0

        ' The handler is called directly to refresh the notification and the save button for the
        ' new mode.
        objControls_ValueChanged(ctrImpuesto1, EventArgs.Empty)
        ' The direct call above and the ValueChanged events raised by assigning values both set
        ' Modificado. It is reset here so a freshly shown state does not count as an unsaved
        ' change.
        MyBase.Modificado = False
      Case Templates.CatalogForm.FormularioAcciónEnum.Edición
        'Modificando el estado de los controles ToolBar
        SetControlModeTool(Me.CanEdit, True, False, False, False, False, False)

        'Modificando el estado de los controles del formulario
        ctrImpuesto1.Enabled = False
        ' The first rate stays disabled in every mode, so only rates 2 to 10 are editable here.
        ctrImpuesto2.Enabled = True
        ctrImpuesto3.Enabled = True
        ctrImpuesto4.Enabled = True
        ctrImpuesto5.Enabled = True
        ctrImpuesto6.Enabled = True
        ctrImpuesto7.Enabled = True
        ctrImpuesto8.Enabled = True
        ctrImpuesto9.Enabled = True
        ctrImpuesto10.Enabled = True

        objControls_ValueChanged(ctrImpuesto1, EventArgs.Empty)
        MyBase.Modificado = False
      Case Templates.CatalogForm.FormularioAcciónEnum.Elemento
        'Modificando el estado de los controles ToolBar
        SetControlModeTool(False, True, False, False, False, False, False)

        'Modificando el estado de los controles del formulario
        ctrImpuesto1.Enabled = False
        ctrImpuesto2.Enabled = False
        ctrImpuesto3.Enabled = False
        ctrImpuesto4.Enabled = False
        ctrImpuesto5.Enabled = False
        ctrImpuesto6.Enabled = False
        ctrImpuesto7.Enabled = False
        ctrImpuesto8.Enabled = False
        ctrImpuesto9.Enabled = False
        ctrImpuesto10.Enabled = False

        ' This assumes the collection holds at least ten items in this order. Item(n) maps to
        ' ctrImpuesto(n+1).
        With objColección
          ctrImpuesto1.Value = .Item(0).Factor
          ctrImpuesto2.Value = .Item(1).Factor
          ctrImpuesto3.Value = .Item(2).Factor
          ctrImpuesto4.Value = .Item(3).Factor
          ctrImpuesto5.Value = .Item(4).Factor
          ctrImpuesto6.Value = .Item(5).Factor
          ctrImpuesto7.Value = .Item(6).Factor
          ctrImpuesto8.Value = .Item(7).Factor
          ctrImpuesto9.Value = .Item(8).Factor
          ctrImpuesto10.Value = .Item(9).Factor
        End With
        objControls_ValueChanged(ctrImpuesto1, EventArgs.Empty)
        MyBase.Modificado = False
    End Select
  End Sub
  ''' <summary>
  ''' Enables the toolbar items and their bottom-bar equivalents. Items hidden in the designer stay
  ''' disabled regardless of the argument passed.
  ''' </summary>
  Private Sub SetControlModeTool(Optional CanSave As Boolean = True,
    Optional CanClose As Boolean = True,
    Optional CanAddNew As Boolean = True,
    Optional CanEdit As Boolean = True,
    Optional CanDelete As Boolean = True,
    Optional CanSearch As Boolean = True,
    Optional CanPrint As Boolean = True)
    'Botón guardar
    ctrToolItemSave.Enabled = CanSave
    ' The bottom Save button mirrors the toolbar Save item.
    ctrGuardar.Enabled = ctrToolItemSave.Enabled
    'Botón Cerrar
    ctrToolItemClose.Enabled = CanClose
    ' The bottom Cancel button mirrors the toolbar Close item.
    ctrCancelar.Enabled = ctrToolItemClose.Enabled
    'Botón Nuevo
    ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, CanAddNew, False)
    'Botón Editar
    ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, CanEdit, False)
    'Botón Borrar
    ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, CanDelete, False)
    'Botón Buscar
    ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, CanSearch, False)
    'Botón Imprimir
    ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, CanPrint, False)
  End Sub
  Private Sub objControls_GotFocus(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) _
                             Handles ctrImpuesto1.GotFocus,
                                     ctrImpuesto10.GotFocus,
                                     ctrImpuesto2.GotFocus,
                                     ctrImpuesto3.GotFocus,
                                     ctrImpuesto4.GotFocus,
                                     ctrImpuesto5.GotFocus,
                                     ctrImpuesto6.GotFocus,
                                     ctrImpuesto7.GotFocus,
                                     ctrImpuesto8.GotFocus,
                                     ctrImpuesto9.GotFocus
    If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
      Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) &
                                                  Constantes.MensajeCaracteresDisponibles &
                                                  FormatNumber(sender.MaxLength, 0)
      If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then
        Me.ctrStatusBarCaracteresDisponibles.Visible = True
        Me.ctrStatusBar.RecalcLayout()
      End If
    End If
  End Sub
  Private Sub objControls_LostFocus(ByVal sender As Object,
                                ByVal e As System.EventArgs) _
                           Handles ctrImpuesto1.LostFocus,
                                     ctrImpuesto10.LostFocus,
                                     ctrImpuesto2.LostFocus,
                                     ctrImpuesto3.LostFocus,
                                     ctrImpuesto4.LostFocus,
                                     ctrImpuesto5.LostFocus,
                                     ctrImpuesto6.LostFocus,
                                     ctrImpuesto7.LostFocus,
                                     ctrImpuesto8.LostFocus,
                                     ctrImpuesto9.LostFocus
    ' The character counter is hidden when focus leaves, and the status bar is relaid out only
    ' when its visibility actually changes.
    If Me.ctrStatusBarCaracteresDisponibles.Visible = True Then
      Me.ctrStatusBarCaracteresDisponibles.Visible = False
      Me.ctrStatusBar.RecalcLayout()
    End If
  End Sub
  Private Sub objControls_ValueChanged(ByVal sender As System.Object,
                                       ByVal e As System.EventArgs) _
                                  Handles ctrImpuesto1.ValueChanged,
                                     ctrImpuesto10.ValueChanged,
                                     ctrImpuesto2.ValueChanged,
                                     ctrImpuesto3.ValueChanged,
                                     ctrImpuesto4.ValueChanged,
                                     ctrImpuesto5.ValueChanged,
                                     ctrImpuesto6.ValueChanged,
                                     ctrImpuesto7.ValueChanged,
                                     ctrImpuesto8.ValueChanged,
                                     ctrImpuesto9.ValueChanged
    ' Changes for which the control reports no validation are ignored and do not mark the form as
    ' modified.
    If Not sender.DoValidation Then Exit Sub
    MyBase.Modificado = True
    If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
      Me.ctrStatusBarCaracteresDisponibles.Text = String.Concat(FormatNumber(sender.Text.Length, 0),
                                                  Constantes.MensajeCaracteresDisponibles,
                                                  FormatNumber(sender.MaxLength, 0))
    End If
    ChangeNotificación(Constantes.NotificaciónCambios)
    'Habilitación y deshabilitación del botón de guardado
    MyBase.CanSave = (MyBase.CanEdit = True AndAlso MyBase.FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Edición)
    ctrGuardar.Enabled = MyBase.CanSave
  End Sub
  Private Sub objButtonsClick(ByVal sender As Object,
                                    ByVal e As System.EventArgs) _
                         Handles ctrGuardar.Click,
                                 ctrCancelar.Click
    ' Clicks arriving while the button is disabled are ignored. The save button is also bound to
    ' F10.
    If Not sender.Enabled Then
      Exit Sub
    End If
    Select Case True
      Case sender Is ctrGuardar
        'Bloqueando los controles del formulario
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeGrabandoInformación)
        'Se actualiza la imagen del formulario
        Refresh()
        'Se actualiza la estructura
        With objColección
          ' The mapping must match the one in SetControlModeView. Item 0 receives the first rate
          ' even though that control is never enabled.
          .Item(0).Factor = ctrImpuesto1.Value
          .Item(1).Factor = ctrImpuesto2.Value
          .Item(2).Factor = ctrImpuesto3.Value
          .Item(3).Factor = ctrImpuesto4.Value
          .Item(4).Factor = ctrImpuesto5.Value
          .Item(5).Factor = ctrImpuesto6.Value
          .Item(6).Factor = ctrImpuesto7.Value
          .Item(7).Factor = ctrImpuesto8.Value
          .Item(8).Factor = ctrImpuesto9.Value
          .Item(9).Factor = ctrImpuesto10.Value
        End With
        'Declarando los argumentos de la operación
        Dim Argumentos = New BackgroundWorker.Argumentos With {
      .Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
      }
        'Iniciando la tarea del BackgroundWorker
        If ctrBackgroundWorker.IsBusy = False Then
          ctrBackgroundWorker.RunWorkerAsync(Argumentos)
        End If
      Case sender Is ctrCancelar
        ' Cancelling still passes through FormClosing, which asks for confirmation when there are
        ' unsaved changes.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Select
  End Sub
  Private Sub ObjBackgroundWorkerDoWork(ByVal sender As Object,
                                    ByVal e As System.ComponentModel.DoWorkEventArgs) _
                               Handles ctrBackgroundWorker.DoWork
    ' The arguments travel through e.Result so the completion handler knows which operation ran.
    Dim Argumentos = DirectCast(e.Argument, BackgroundWorker.Argumentos)
    Try
      Select Case Argumentos.Operación
        Case BackgroundWorker.OperacionesEnum.CargandoInformación
          ' A fresh collection is created on each load, so a repeated load never reuses stale
          ' items.
          objColección = New Database.Módulos.Generales.Impuestos.Colección
          objColección.FillRecords(Nothing)
        Case BackgroundWorker.OperacionesEnum.GrabandoInformación
          ' This saves the factors that were copied into the collection on the UI thread before
          ' the worker started.
          objColección.UpdateRecords()
      End Select
      'Indicando que la operación terminó correctamente
      Argumentos.OperaciónCorrecta = True
      e.Result = Argumentos
    Catch objException As Exception
      Argumentos.Excepción = objException
      Argumentos.HasExcepción = True
      Argumentos.OperaciónCorrecta = False
      e.Result = Argumentos
    End Try
  End Sub
  Private Sub ObjBackgroundWorkerRunWorkerCompleted(ByVal sender As Object,
                                                    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
                                               Handles ctrBackgroundWorker.RunWorkerCompleted
    ' DoWork sets e.Result on both its success path and its failure path.
    Dim Argumentos = DirectCast(e.Result, BackgroundWorker.Argumentos)
    If Argumentos.OperaciónCorrecta Then
      'Modificando el estado del formulario
      MyBase.Modificado = False
      'Se oculta el widget de la operación terminada
      ChangeProgresoControl(False, True)
      'Se desbloquean los controles
      DesbloquearControles(True)
      With Argumentos
        Select Case .Operación
          Case BackgroundWorker.OperacionesEnum.CargandoInformación
            'Indicadores de operación
            MyBase.FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Elemento
            'Configuracion del formulario
            SetControlModeView()
            ' The form enters edit mode only when the user holds edit permission and the caller
            ' opened it with DatabaseAcción set to Editando. Otherwise it stays read-only in
            ' Elemento mode.
            If MyBase.CanEdit Then
              If MyBase.DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Editando Then
                'Indicadores de operación
                MyBase.FormularioAcción = Templates.CatalogForm.FormularioAcciónEnum.Edición
                'Configuracion del formulario
                SetControlModeView()
                'Modificando el estado del formulario
                MyBase.Modificado = False
                'Indicadores de selección se reubican
                ctrImpuesto2.Focus()
              End If
            End If
            'Se borra el mensaje en la barra de estado
            ChangeNotificación(Constantes.NotificaciónCambios)
            'Modificando la imagen del cursor
            Me.Cursor = Cursors.Default
            ' This exit keeps a successful load from reaching the close block at the end of the
            ' handler.
            Exit Sub
          Case BackgroundWorker.OperacionesEnum.GrabandoInformación
            'Finalizando el formulario
            Me.DialogResult = DialogResult.Yes
            ' This exit is required. Without it, the close block below would run a second time
            ' after DialogResult is already set.
            Exit Sub
        End Select
      End With
    Else
      'Hubo error
      If Argumentos.HasExcepción = True Then
        ' Database errors are shown through the error dialog. Any other exception unlocks the form
        ' and shows its message.
        If TypeOf Argumentos.Excepción Is MySqlException Then
          'Se borra el mensaje en la barra de estado
          ChangeNotificación(Constantes.NotificaciónCambios)
          'Se oculta el widget de la operación terminada
          ChangeProgresoControl(False, True)
          'Se desbloquean los controles
          DesbloquearControles(True)
          'Modificando la imagen del cursor
          Me.Cursor = Cursors.Default
          'Ocurrió un error de base de datos
          Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySqlException),
                                    Me,
                                    Constantes.MensajeErrorInesperado,
                                    True,
                                    MessageBoxButtons.OK,
                                    MessageBoxDefaultButton.Button1,
                                    False,
                                    Constantes.FormatoFecha,
                                    True,
                                    Nothing,
                                    0)
        Else
          'Se borra el mensaje en la barra de estado
          ChangeNotificación(Constantes.NotificaciónCambios)
          'Se oculta el widget de la operación terminada
          ChangeProgresoControl(False, True)
          'Se desbloquean los controles
          DesbloquearControles(True)
          'Modificando la imagen del cursor
          Me.Cursor = Cursors.Default
          MessageBox.Show(Me,
                          Argumentos.Excepción.Message,
                          Constantes.MensajeErrorInesperado,
                          MessageBoxButtons.OK,
                          MessageBoxIcon.Error)
        End If
      End If
    End If
    ' Only a failed operation reaches this point, because both success branches exit above. After
    ' a failed save the form still closes, and FormClosing will ask about unsaved changes because
    ' Modificado was never cleared.
    If Argumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación Then
      'Destruyendo el formulario
      MyBase.DatabaseAcción = Templates.CatalogForm.DatabaseAcciónEnum.Ninguno
      Me.Close()
    End If
  End Sub
  Private Sub DatabaseActionChange() Handles Me.DatabaseActionChanged
  End Sub
  Private Sub ToolBarItemActionChanged(ByVal CardAction As String) _
                  Handles Me.ToolBarItemActionChange
  End Sub
#End Region

End Class
End Namespace
