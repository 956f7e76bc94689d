' Loads a Registro object on a background worker when the form is shown, lets the user edit two
' fields under per-user permissions, and saves the same object back on a second worker run.
' Me_Load works out the permissions and puts the form in the None state, Shown starts the load,
' and the worker's completion handler moves the form to Browse or Edit through ControlarComandos.
' FormularioAcción, Modificado and objRegistro are shared by the UI handlers and the worker. The
' save can only run after the load has created objRegistro. Closing is refused while the worker is
' busy, and the user must confirm it while Modificado is True.
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios
Public Class ParaCopiar
    Inherits Core.Forms.Templates.CatalogForm

#Region "Variables de Trabajo"

    ''' <summary>
    ''' Created and filled in DoWork on the worker thread and read by the UI only after
    ''' RunWorkerCompleted. A save reuses this same instance, so the load must have finished first.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Comunes.Configuración.Registro

#End Region

#Region "Métodos Protegidos"

    ''' <summary>
    ''' InicializaControles runs after InitializeComponent because it needs the designer controls to
    ''' exist.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        InicializaControles()
    End Sub

#Region "Formulario"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Definimos el cursor a usar
        Cursor = Cursors.WaitCursor

        'Definimos las acciones especiales que usará este formulario
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        'Definimos las acciones generales que puede realizar el usuario en el formulario
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' Each right is denied when the user's action parameters contain its flag. For example, if
        ' GetAcciónParams returns a list holding ParámetroEditar, CanEdit becomes False and the
        ' form never leaves Browse after the load.
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Agregamos los controles a bloquear durante la carga de información
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These containers are locked while the worker loads or saves, so the user cannot edit or
        ' press commands during a background run.
        ControlesABloquear.Add(ctrButtonsBar)

        'Definimos la acción a realizar
        FormularioAcción = FormularioAcciónEnum.None
        ' None disables both fields and every command except close, so nothing is editable until
        ' the load completes.
        ControlarComandos()

        'Mostramos el formulario
        Show()
        ' Show and Refresh paint the form before Shown starts the worker. The wait cursor set
        ' above stays on until RunWorkerCompleted restores it.
        Refresh()

    End Sub

    Private Sub ParaCopiar_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        'Realizamos el bloqueo de los controles
        BloquearControles(True)
        ChangeProgresoControl(True, True)

        'Cargamos la información
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        'Obtenemos los datos
        Dim WorkerArguments As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos With {
            .Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
        }
        ' The IsBusy check avoids the InvalidOperationException that RunWorkerAsync throws when a
        ' run is already in progress.
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(WorkerArguments)
        End If

    End Sub

    Private Sub ParaCopiar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        'Convierte la pulsación en un tab, si es necesario
        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            'Convertimos la pulsación del enter a TAB
            e.Handled = True

            Select Case True
                ' Enter in ctrControl1 moves to the next control in tab order. Enter in
                ' ctrContraseña moves focus back to ctrControl1. Other controls get no focus
                ' change, but the key is still marked handled.
                Case ActiveControl Is ctrControl1
                    ProcessTabKey(True)
                Case ActiveControl Is ctrContraseña
                    ctrControl1.Focus()
            End Select

        End If

    End Sub

    Private Sub ParaCopiar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'Validamos que el objeto BackgroundWorker no se encuentre ocupado
        If ctrBackgroundWorker.IsBusy Then
            ' Closing mid-run would leave the worker writing objRegistro, or raising completion,
            ' on a form being torn down.
            e.Cancel = True
        Else

            'Validamos que cuando salga el formulario hayan guardado los cambios
            If Modificado Then
                ' Any answer other than Yes keeps the form open. The Cancel button, the
                ' DialogResult set after a save, and Close all pass through this check.
                If Not ZenriTor.JALRINIX.Módulos.Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeCerrarSinAceptarDevolucionesCancelacionesEnCuentasPorPagar, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado = DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returning False without calling the base means no keystroke is handled as a command key at
    ''' this level, so keys go on to the focused control and the KeyPress handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Return False
    End Function

#End Region

#Region "Comandos"

    Private Sub ControlarComandos()

        Select Case FormularioAcción

            Case FormularioAcciónEnum.None
                ' Positional flags are save, close, new, edit, delete, search, print. Here only
                ' close is enabled.
                HabilitarComandos(False, True, False, False, False, False, False)
                ctrControl1.Enabled = False
                ctrControl2.Enabled = False

                ctrControl1.Text = Constantes.PalabraNo
                ctrControl2.Text = Constantes.PalabraNo

                ' The text-changed handler refreshes the character counter and notification, but
                ' it also sets Modificado to True on an editable control. That is why Modificado
                ' is cleared right after it in each state.
                ctrContraseña_TextChanged(ctrControl1, EventArgs.Empty)
                Modificado = False

            Case FormularioAcciónEnum.Edit
                ' Save is offered only when the user holds the edit right.
                HabilitarComandos(CanEdit, True, False, False, False, False, False)
                ctrControl1.Enabled = True
                ctrControl2.Enabled = True

                ctrContraseña_TextChanged(ctrControl1, EventArgs.Empty)
                Modificado = False

            Case FormularioAcciónEnum.Browse
                HabilitarComandos(False, True, False, False, False, False, False)
                ctrControl1.Enabled = False
                ctrControl2.Enabled = False

                With objRegistro

                End With
                ctrContraseña_TextChanged(ctrControl1, EventArgs.Empty)
                Modificado = False

        End Select

    End Sub

#End Region

#Region "Integración de Temas"

    Private Sub GuardandoIntegraciónDeTema() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub ApagaIntegraciónDeTema(Notificación As String) Handles Me.ToolBarItemActionChange
    End Sub

#End Region

#Region "Barra de Comandos"
    ''' <summary>
    ''' Save and close are mirrored onto the ctrGuardar and ctrCancelar buttons. The other toolbar
    ''' items can only be enabled while visible, so a hidden item stays disabled whatever flag is
    ''' passed.
    ''' </summary>
    Private Sub HabilitarComandos(Optional ctrGuardarComando As Boolean = True, Optional ctrCerrarComando As Boolean = True, Optional ctrNuevoComando As Boolean = True, Optional ctrEditarComando As Boolean = True, Optional ctrBorrarComando As Boolean = True, Optional ctrBuscarComando As Boolean = True, Optional ctrImprimirComando As Boolean = True)

        ctrToolItemSave.Enabled = ctrGuardarComando
        ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = ctrCerrarComando
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ctrToolItemNew.Enabled = ctrToolItemNew.Visible AndAlso ctrNuevoComando
        ctrToolItemEdit.Enabled = ctrToolItemEdit.Visible AndAlso ctrEditarComando
        ctrToolItemDelete.Enabled = ctrToolItemDelete.Visible AndAlso ctrBorrarComando
        ctrToolItemSearch.Enabled = ctrToolItemSearch.Visible AndAlso ctrBuscarComando
        ctrToolItemPrint.Enabled = ctrToolItemPrint.Visible AndAlso ctrImprimirComando

    End Sub

#End Region

#Region "Controles"

    Private Sub ctrTabControl_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged

        'Definimos que campo es el que inicia
        Select Case True
            ' Focus goes to the tab's field only when it is enabled. In None and Browse both
            ' fields are disabled, so switching tabs moves no focus.
            Case e.NewTab Is ctrTabItemGenerales
                If ctrControl1.Enabled Then
                    ctrControl1.Focus()
                End If

            Case e.NewTab Is ctrTabItemOtros
                If ctrControl2.Enabled Then
                    ctrControl2.Focus()
                End If

        End Select

    End Sub

    Private Sub ctrContraseña_GotFocus(sender As Object, e As EventArgs) Handles ctrControl2.GotFocus, ctrControl1.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ' The sender is late-bound, so Text and MaxLength resolve at run time. For example, 5
            ' typed characters with a MaxLength of 20 show "5", then PalabraDe, then "20".
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.PalabraDe & FormatNumber(sender.MaxLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrContraseña_LostFocus(sender As Object, e As EventArgs) Handles ctrControl2.LostFocus, ctrControl1.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrContraseña_TextChanged(sender As Object, e As EventArgs) Handles ctrControl2.TextChanged, ctrControl1.TextChanged
        ' ReadOnly is read late-bound from the sender. A read-only control leaves Modificado and
        ' the save button untouched.
        If Not sender.ReadOnly Then

            Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.PalabraDe & FormatNumber(sender.MaxLength, 0)
            End If

            'Actualizamos la barra de avisos
            ChangeNotificación(Constantes.MensajeModificandoInformación)

            ' Save becomes available only in Edit mode with the edit right, so text set
            ' programmatically in None or Browse never enables it.
            CanSave = CanEdit AndAlso FormularioAcción = FormularioAcciónEnum.Edit
            ctrGuardar.Enabled = CanSave

        End If
    End Sub

#End Region

#Region "Comandos"

    Private Sub ctrGuardar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        ' Clicks can arrive from code or shortcuts while a button is disabled, so they are ignored
        ' here.
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is ctrGuardar

                'Realizamos el bloqueo de los controles
                BloquearControles(True)
                ChangeProgresoControl(True, True)

                'Cargamos la información
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Refresh()

                'Obtenemos los datos
                Dim WorkerArguments As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos With {
                    .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                }
                If Not ctrBackgroundWorker.IsBusy Then
                    ' The controls stay locked until RunWorkerCompleted unlocks them on both
                    ' success and failure.
                    ctrBackgroundWorker.RunWorkerAsync(WorkerArguments)
                End If

            ' Setting DialogResult closes a modally shown form, and FormClosing still asks for
            ' confirmation if Modificado is True.
            Case sender Is ctrCancelar

                'Cerramos el cuadro
                DialogResult = DialogResult.Cancel

        End Select

    End Sub

#End Region

#Region "Background Worker"

    Private Sub Object_BackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        'Obtenemos los argumentos para realizar la tarea asíncrona
        Dim WorkerArguments As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)
        ' e.Result is set on both the success path and the failure path, so RunWorkerCompleted can
        ' always cast it back to Argumentos.
        Try

            'Realizamos la tarea
            Select Case WorkerArguments.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' A new instance is made on each load, so a reload discards any earlier edits
                    ' held in the old object.
                    objRegistro = New Database.Módulos.Comunes.Configuración.Registro
                    objRegistro.FillRecord(Nothing)

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                    ' Writes back the object filled by the last load.
                    objRegistro.UpdateRecord()

            End Select

            'Definimos el resultado de la operación
            WorkerArguments.OperaciónCorrecta = True
            e.Result = WorkerArguments

        Catch ex As Exception

            'Definimos que ha habido una excepción
            WorkerArguments.Excepción = ex
            WorkerArguments.HasExcepción = True
            WorkerArguments.OperaciónCorrecta = False

            e.Result = WorkerArguments
        End Try

    End Sub

    Private Sub Object_BackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim WorkerArguments As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)

        'Validamos si la operación fue correcta
        If WorkerArguments.OperaciónCorrecta Then

            'Revisamos que operación se realizó
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            ' Modificado is already False here, so a DialogResult-driven close after a save does
            ' not prompt.
            Select Case WorkerArguments.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    'Estado inicial
                    FormularioAcción = FormularioAcciónEnum.Browse
                    ControlarComandos()

                    'Si tenemos código traido, lo pasamos a modo de edición de inmediato
                    If CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Edit Then
                        ' This runs only when the caller set DatabaseAcción to Edit and the user
                        ' has the edit right. Otherwise the form stays read-only in Browse.
                        FormularioAcción = FormularioAcciónEnum.Edit
                        ControlarComandos()
                        Modificado = False

                        'Ajustamos el IME al control de Código
                        ctrControl1.Focus()
                    End If

                    'Limpiamos el mensaje de aviso
                    ChangeNotificación(Constantes.MensajeModificandoInformación)
                    Cursor = Cursors.Default

                    'Salimos
                    Exit Sub

                ' After a successful save, Exit Sub skips the final Select below, so
                ' DatabaseAcción is reset and Close is called only after a failed save.
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

                    'Cerramos el cuadro
                    DialogResult = DialogResult.Yes

                    'Salimos
                    Exit Sub

            End Select

        Else

            'Puede ser porque hubo una excepción de tipo específico
            If WorkerArguments.HasExcepción Then

                ' MySqlException is shown through Mensajes and any other exception through a
                ' message box. Every failure path restores the progress bar, controls and cursor.
                If TypeOf WorkerArguments.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    'Mysql
                    ChangeNotificación(Constantes.MensajeModificandoInformación)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default

                    'Si la excepción es dada por un error en la base de datos, entonces mostramos ese error
                    Mensajes.ShowErrorMessage(DirectCast(WorkerArguments.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else

                    'Otro tipo
                    ChangeNotificación(Constantes.MensajeModificandoInformación)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default

                    'Mostramos el error al usuario
                    MessageBox.Show(Me, WorkerArguments.Excepción.Message, Constantes.MensajeErrorInesperado, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            End If

        End If

        'Definimos la acción a realizar
        Select Case WorkerArguments.Operación

            ' After a failed save the error has already been shown. Close still runs FormClosing,
            ' which asks for confirmation if Modificado is still True.
            Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                DatabaseAcción = DatabaseAcciónEnum.None
                Close()
        End Select

    End Sub

#End Region

#End Region

#Region "Funciones Privadas"

#End Region

End Class
End Namespace
