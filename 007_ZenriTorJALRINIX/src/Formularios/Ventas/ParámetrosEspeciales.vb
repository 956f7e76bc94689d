' Lets the user view and set two special sales options for the client held in objRegistro, stored
' together as one parameter string in a special-parameters record. Loading and saving both run on
' ctrBackgroundWorker. Shown starts the load and the save button starts the write. DoWork puts the
' outcome and any exception into an Argumentos object, and RunWorkerCompleted reads it back on the
' UI thread. objRegistro must be set before the form is shown, and the Modificado flag decides
' whether closing asks for confirmation.
Imports System.ComponentModel
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database
Namespace Formularios.Ventas
  ''' <summary>
  ''' Representa la ventana general de parámetros especiales del Módulo de Ventas.
  ''' </summary>
  ''' <remarks></remarks>
  Partial Public Class ParámetrosEspeciales
    Inherits Core.Forms.Templates.CatalogForm
    ''' <summary>
    ''' Client record whose Código keys the parameters; the caller must assign it before the form is
    ''' shown, since DoWork and the save handler both read its Código.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Ventas.Clientes.Registro

    ''' <summary>
    ''' Replaced on each load and save: DoWork fills it on the worker thread, and RunWorkerCompleted
    ''' then reads it on the UI thread.
    ''' </summary>
    Public WithEvents objParámetrosEspeciales As Database.Módulos.Comunes.ParámetrosEspeciales.Registro


    ''' <summary>
    ''' Nombre de referencia que se muestra en la barra de estado
    ''' </summary>
    ''' <remarks></remarks>
    Public NombreReferencia As String = My.Resources.Recursos.Ventas_ParámetrosEspeciales_ReferenciaAyuda

#Region "Declaraciones"

#End Region

#Region "Constructores"
    ''' <summary>
    ''' Crea una nueva instancia del objeto <see cref="ParámetrosEspeciales"></see>
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

      ' La llamada a InitializeComponent() es necesaria para el diseñador de Windows Forms.
      InitializeComponent()
      InicializaControles()

    End Sub

#End Region

#Region "Procedimientos"


#End Region

#Region "Funciones"

#End Region

#Region "Eventos"
    Private Sub ctrBodegas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
      Cursor = Cursors.WaitCursor
      ' Permissions come from the working user for ClaveAutorizada; an action is allowed when the
      ' list from GetAcciónParams does not contain its constant, so an empty list grants add, edit
      ' and delete.
      AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
      CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
      CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
      CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

      ControlesABloquear.Add(ctrPanelWorkArea)
      ControlesABloquear.Add(ctrButtonsBar)
      ' The status bar label appears only when the caller replaced the default reference name; a
      ' 25-character name shows its first 20 characters followed by the ellipsis resource.
      If NombreReferencia <> My.Resources.Recursos.Ventas_ParámetrosEspeciales_ReferenciaAyuda Then
        If NombreReferencia.Length > 20 Then
          ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 20) & My.Resources.Recursos.Puntos_Suspensivos
        Else
          ctrStatusBarRegistro.Text = NombreReferencia
        End If
        ctrStatusBarRegistro.Visible = True
        ctrStatusBar.RecalcLayout()
      End If


      ' The save button's symbol and caption follow DatabaseAcción; any other value keeps the
      ' designer settings.
      If DatabaseAcción = DatabaseAcciónEnum.Editar Then
        ctrGuardar.Symbol = ChrW(CInt(My.Resources.Recursos.SímboloAlternarOculto))
        ctrGuardar.Text = My.Resources.Recursos.Ventas_ParámetrosEspeciales_Editar
      ElseIf DatabaseAcción = DatabaseAcciónEnum.Agregar Then
        ctrGuardar.Symbol = ChrW(CInt(My.Resources.Recursos.Símbolo_Crear))
        ctrGuardar.Text = My.Resources.Recursos.Ventas_ParámetrosEspeciales_CtrGuardar
      End If
      Show()
      Refresh()
    End Sub


    Private Sub ctrForm_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
      ' Controls stay locked until RunWorkerCompleted unlocks them, so the options cannot be
      ' changed while the record loads.
      BloquearControles(True)
      ChangeProgresoControl(True, True)
      ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
      Refresh()
      Dim Argumentos As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos
      Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
      ' If the worker is already busy, the load is not started and the controls stay locked.
      If Not ctrBackgroundWorker.IsBusy Then
        ctrBackgroundWorker.RunWorkerAsync(Argumentos)
      End If
    End Sub

    Private Sub ctrForm_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
      ' Enter is consumed and used for navigation: from ctrCambiarPrecios it moves to the next
      ' control in tab order, and from ctrCréditoObligado back to ctrCambiarPrecios.
      If e.KeyChar = Convert.ToChar(Keys.Return) Then
        e.Handled = True
        Dim SendKey As Boolean = True
        ' Select Case on a True value runs the first Case whose comparison is True, so each Case
        ' acts as a test on the focused control.
        Select Case SendKey
          Case ActiveControl Is ctrCambiarPrecios
            ProcessTabKey(True)
          Case ActiveControl Is ctrCréditoObligado
            ctrCambiarPrecios.Focus()
        End Select
      End If
    End Sub

    Private Sub ctrForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
      ' Closing is refused while the worker runs, since its completion handler still works on the
      ' form's controls.
      If ctrBackgroundWorker.IsBusy Then
        e.Cancel = True
        Exit Sub
      End If
      ' With unsaved changes, closing goes ahead only when the message returns Yes; this also
      ' applies when the Cancel button sets DialogResult.
      If Modificado AndAlso Módulos.Mensajes.ShowNotSaveMessage(Me).Resultado <> System.Windows.Forms.DialogResult.Yes Then
        e.Cancel = True
      End If
    End Sub

    Private Sub ParámetrosEspeciales_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub ParámetrosEspeciales_ToolBarItemActionChange(Clave As String) Handles Me.ToolBarItemActionChange

    End Sub

    Private Sub HabilitarControles(Optional ByVal Save As Boolean = True, Optional ByVal Close As Boolean = True, Optional ByVal [New] As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True, Optional ByVal Search As Boolean = True, Optional ByVal Print As Boolean = True)
      ctrToolItemSave.Enabled = Save
      ' The form buttons mirror the enabled state of their toolbar counterparts.
      ctrGuardar.Enabled = ctrToolItemSave.Enabled
      ctrToolItemClose.Enabled = Close
      ctrCancelar.Enabled = ctrToolItemClose.Enabled
      ' Hidden toolbar items are disabled whatever argument is passed; visible ones take the
      ' passed value.
      ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, [New])
      ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Edit)
      ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Delete)
      ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Search)
      ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Print)
    End Sub


    Private Sub ctrEditado_ValueChanged(sender As Object, e As System.EventArgs) Handles ctrCambiarPrecios.ValueChanged, ctrCréditoObligado.ValueChanged

      ' sender is Object, so ApplyStyle is resolved at run time on the control; when it is False
      ' the change is ignored and Modificado keeps its value.
      If Not sender.ApplyStyle Then Exit Sub
      Modificado = True
      ChangeNotificación(My.Resources.Recursos.MensajeModificado)
    End Sub

    Private Sub ctrToolItemSave_Click(sender As System.Object, e As System.EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
      If Not sender.ApplyStyle Then Exit Sub
      Dim SendKey As Boolean = True
      Select Case SendKey
        Case sender Is ctrGuardar
          BloquearControles(True)
          ChangeProgresoControl(True, True)
          ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
          Refresh()
          ' A new record is built from the controls rather than reusing the loaded one. Parámetros
          ' starts with the default reference text and gets one constant appended for each checked
          ' option. With both options checked, it holds the base text followed by the
          ' CambiarPrecios constant and then the CréditoObligado constant.
          objParámetrosEspeciales = New Database.Módulos.Comunes.ParámetrosEspeciales.Registro
          With objParámetrosEspeciales
            ' The catalog key is the enum member's name as text, the same value the load query
            ' filters on.
            .Catálogo = ZenriTor.JALRINIX.Módulos.Aplicaciones.AplicacionesEnum.VENCLI.ToString
            .Código = objRegistro.Código
            .Parámetros = My.Resources.Recursos.Ventas_ParámetrosEspeciales_ReferenciaAyuda
            If ctrCambiarPrecios.Value Then
              .Parámetros = .Parámetros & Módulos.Constantes.ParámetrosEspeciales_VENCLI_CambiarPrecios
            End If
            If ctrCréditoObligado.Value Then
              .Parámetros = .Parámetros & Módulos.Constantes.ParámetrosEspeciales_VENCLI_CréditoObligado
            End If
          End With

          Dim Argumentos As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos
          Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
          If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(Argumentos)
          End If
        Case sender Is ctrCancelar
          ' Setting DialogResult closes a modal form, which runs FormClosing and its
          ' unsaved-changes prompt.
          DialogResult = Windows.Forms.DialogResult.Cancel
      End Select
    End Sub

#Region "Background Worker"
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
      ' Runs on the worker thread; it reads objRegistro and works on objParámetrosEspeciales
      ' without touching any control.
      Dim Argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)
      Try
        Select Case Argumentos.Operación
          Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
            objParámetrosEspeciales = New Database.Módulos.Comunes.ParámetrosEspeciales.Registro
            With objParámetrosEspeciales
              Dim Parámetros As New Parámetros
              ' The filter matches the catalog name and the client's Código, escaped with
              ' MySqlHelper.EscapeString and wrapped in the quote resource; a Nothing result from
              ' CStr becomes an empty string.
              Parámetros.Where = My.Resources.Recursos.Ords_Where & ZenriTor.JALRINIX.Módulos.Aplicaciones.AplicacionesEnum.VENCLI.ToString & My.Resources.Recursos.DobleComilla & My.Resources.Recursos.Ords_And & My.Resources.Recursos.OrdsClave & "=" & My.Resources.Recursos.DobleComilla & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(CStr(objRegistro.Código), String.Empty)) & My.Resources.Recursos.DobleComilla
              .FillRecord(Parámetros)
            End With
          Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
            ' Saving writes the record that the save handler built on the UI thread just before
            ' starting the worker.
            objParámetrosEspeciales.AddRecord(True)
        End Select
        ' Exceptions are caught and returned in Argumentos instead of propagating, so e.Result is
        ' set on every path and RunWorkerCompleted can always cast it.
        Argumentos.OperaciónCorrecta = True
        e.Result = Argumentos
        Exit Sub
      Catch ex As Exception
        Argumentos.Excepción = ex
        Argumentos.HasExcepción = True
        Argumentos.OperaciónCorrecta = False
        e.Result = Argumentos
      End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
      Dim Argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)
      ' Success clears Modificado and releases the progress display and locked controls before
      ' handling the specific operation.
      If Argumentos.OperaciónCorrecta Then
        Modificado = False
        ChangeProgresoControl(False, True)
        DesbloquearControles(True)
        Select Case Argumentos.Operación
          Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
            If objParámetrosEspeciales IsNot Nothing Then
              ' Each option is checked when its constant occurs anywhere in the stored parameter
              ' string.
              ctrCambiarPrecios.Value = objParámetrosEspeciales.Parámetros.Contains(Módulos.Constantes.ParámetrosEspeciales_VENCLI_CambiarPrecios)
              ctrCréditoObligado.Value = objParámetrosEspeciales.Parámetros.Contains(Módulos.Constantes.ParámetrosEspeciales_VENCLI_CréditoObligado)
            End If
            ' Assigning the option values above raises ctrEditado_ValueChanged, which can set
            ' Modificado again; clearing it here stops a freshly loaded form from asking to save
            ' on close.
            Modificado = False
            ctrCambiarPrecios.Focus()
            ChangeNotificación(My.Resources.Recursos.MensajeModificado)
            Cursor = Cursors.Default
            Exit Sub
          Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
            ' DialogResult Yes closes the modal form and tells the caller the save succeeded;
            ' Modificado is already False, so FormClosing does not prompt.
            DialogResult = DialogResult.Yes
            Exit Sub
        End Select
      Else
        If Argumentos.HasExcepción Then
          ' MySQL errors and other exceptions restore the controls and show a message.
          If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
            ChangeNotificación(My.Resources.Recursos.MensajeModificado)
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Cursor = Cursors.Default
            Módulos.Mensajes.ShowErrorMessage(DirectCast(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
          Else
            ChangeNotificación(My.Resources.Recursos.MensajeModificado)
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Cursor = Cursors.Default
            Módulos.Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
          End If

        End If
      End If
      ' Reached only when no Case above exited, that is after a failure or for another operation;
      ' with Ninguna the form resets its action and closes.
      If Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.Ninguna Then
        DatabaseAcción = DatabaseAcciónEnum.Ninguno
        Close()
      End If
    End Sub

#End Region

#End Region

  End Class
End Namespace
