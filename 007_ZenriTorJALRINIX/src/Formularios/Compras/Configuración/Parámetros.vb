' Loads one purchasing configuration record, shows its two settings (a cost-modification option
' picked from an enumeration and an on/off document-request switch), and saves edits back. Loading
' and saving both run on ctrBackgroundWorker. Me_Shown starts the load. The Save button copies the
' control values into objRegistro and starts the save. RunWorkerCompleted then switches the
' display mode through CambiarFormulario or reports the failure. objRegistro is the shared state:
' DoWork replaces it on load, CambiarFormulario reads it in display mode, and the Save handler
' writes it. Modificado tracks unsaved edits and is checked when the form closes.
Imports ZenriTor.Core.Funciones.Enumeraciones
Imports ZenriTor.Core.Forms.Controles
Imports System.ComponentModel
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Compras.Configuración
''' <summary>
''' Catalog dialog whose toolbar, control locking, progress and notification helpers come from
''' CatalogForm; this class adds the state machine in CambiarFormulario and the background load/save
''' cycle.
''' </summary>
Public Class Parámetros
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm
#Region "Propiedades públicas"
    '' <summary>
    '' Instancia del registro
    '' </summary>
    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Parámetros.Registro

#End Region
#Region "Constructores"
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so that any controls it touches already exist.
        InicializaControles()
    End Sub
#End Region
#Region "Controles de formulario"
#Region "Formulario principal"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        'Asignando permisos especiales al formulario y sus controles
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        'Permisos directos
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        ' As with CanAddNew above, a permission is granted only when the user's action list for
        ' ClaveAutorizada does not contain the matching key, so a listed key works as a denial.
        ' CanEdit later decides whether the loaded record opens for editing and whether Save can
        ' be enabled.
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        'Colección de controles a bloquear cuando se lleva a cabo un proceso importante
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These containers are locked by BloquearControles while a background operation runs and
        ' unlocked when it completes.
        ControlesABloquear.Add(ctrButtonsBar)

        'Llenando combos
        For Each Elemento In GetItems(GetType(Enumeraciones.ModificarCostoEnum))
            ' Each enum name is upper-cased and gets a space after every MayorMenorQue occurrence.
            ' The combo's item position is what gets stored (SelectedIndex is copied to and from
            ' ModificarCosto), so the order returned by GetItems must line up with the stored
            ' values.
            ctrModificarCosto.Items.Add(Elemento.Nombre.ToUpper.Replace(MayorMenorQue, MayorMenorQue & " "))
        Next

        'Inicializando diseño del formulario
        FormularioAcción = FormularioAcciónEnum.cfnSinDefinir
        ' Starts in the undefined state, which clears objRegistro and disables both inputs until
        ' the load finishes.
        CambiarFormulario()
        ' Paints the empty, disabled layout before Me_Shown starts the load.
        Show()
        Refresh()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BloquearControles(True)
        ' Locking and the progress display stay on until RunWorkerCompleted turns them off, on
        ' success or failure.
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)
        Refresh()

        'Lanzando Background worker
        Dim BackgrounWorkerArguments As ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos = New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos
        BackgrounWorkerArguments.Operación = ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
        ' If the worker is already running, no load is started and the form stays locked until the
        ' running operation completes.
        If ctrBackgroundWorker.IsBusy = False Then ctrBackgroundWorker.RunWorkerAsync(BackgrounWorkerArguments)
    End Sub

    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Enter is marked handled whichever control is active; the Select below takes no
            ' action for the two inputs.
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrModificarCosto, ActiveControl Is ctrSolicitarDocumentos
                    'Nada, sólo impedimos la emisión del sonido tipo beep
            End Select
        End If
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ctrBackgroundWorker.IsBusy Then
            ' Refusing to close while the worker runs keeps RunWorkerCompleted from working on a
            ' form that is already gone.
            e.Cancel = True  'No permitir que se cierre el formulario si el background worker se encuentra ocupado
        Else
            If Modificado Then
                ' Any answer other than Yes keeps the form open. A successful save clears
                ' Modificado before setting DialogResult, so that close passes without this
                ' prompt.
                If ShowNotSaveMessage(Me, "¿Desea salir sin guardar los cambios realizados?", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2).Resultado <> DialogResult.Yes Then e.Cancel = True
            End If
        End If
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.F2
                ctrTabControl.SelectedTab = ctrTabItemGenerales
                ' Returning True marks the key as handled, so the focused control never receives
                ' F2 or F3.
                Return True

            Case Keys.F3
                ctrTabControl.SelectedTab = ctrTabItemFiscales
                Return True

            Case Else
                ' Every other key goes through the base handling unchanged.
                ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
                Return ProcessCmdKey
        End Select
    End Function

#End Region
#Region "Métodos especiales del formulario"
    '' <summary>
    '' Procedimiento que cambia y/o asigna los controles dependiendo de la acción del formulario con el objetivo de que aparezca con la
    '' imagen y comportamiento adecuados.
    '' </summary>
    Private Sub CambiarFormulario()
        ' Three states are handled. Undefined allows only Close and resets the inputs. Nuevo
        ' enables the inputs and allows Save only with edit permission. Mostrar shows objRegistro
        ' read-only.
        Select Case FormularioAcción
            Case FormularioAcciónEnum.cfnSinDefinir
                'Recibiendo instrucciones de la forma
                HabilitarBarra(False, True, False, False, False, False, False)

                'Información
                objRegistro = Nothing

                'Procedimientos finales
                ctrModificarCosto.Enabled = False
                ctrSolicitarDocumentos.Enabled = False
                ' Needs at least one combo item, which Me_Load adds before the first call.
                ctrModificarCosto.SelectedIndex = 0
                ctrSolicitarDocumentos.Value = False
                ' Resetting the inputs above can raise the change handlers, so the flag is cleared
                ' afterwards to keep the reset from counting as an edit.
                Modificado = False

            Case FormularioAcciónEnum.cfnNuevo
                'Recibiendo instrucciones de la forma
                HabilitarBarra(CanEdit, True, False, False, False, False, False)

                'Procedimientos finales
                ctrModificarCosto.Enabled = True
                ' The inputs keep the values set by the preceding Mostrar pass; this state only
                ' unlocks them.
                ctrSolicitarDocumentos.Enabled = True
                Modificado = False

            Case FormularioAcciónEnum.cfnMostrar
                'Recibiendo instrucciones de la forma
                HabilitarBarra(False, True, False, False, False, False, False)

                'Procedimientos finales
                ctrModificarCosto.Enabled = False
                ctrSolicitarDocumentos.Enabled = False
                ' Requires a loaded record, so this state is entered only after a successful load.
                With objRegistro
                    ' The stored enum value is used directly as the combo position.
                    ctrModificarCosto.SelectedIndex = .ModificarCosto
                    ctrSolicitarDocumentos.Value = .SolicitarDocumentos
                End With
                Modificado = False

        End Select
    End Sub

    Private Sub Me_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub FAcciónToolBar_ToolBarItemActionChange(pActionKey As String) Handles Me.ToolBarItemActionChange

    End Sub

#End Region
#Region "Métodos generales del formulario"
    ''<param name="CanAddNew">Especifica que se puede agregar un nuevo elemento.</param>
    ''<param name="CanEdit">Especifica que se puede editar un elemento existente.</param>
    ''<param name="CanDelete">Especifica que se puede eliminar un elemento.</param>
    ''<param name="CanSearch">Especifica que se puede hacer una búsqueda.</param>
    ''<param name="CanSave">Especifica que se puede guardar.</param>
    ''<param name="CanPrint">Especifica que se puede imprimir.</param>
    Private Sub HabilitarBarra(Optional ByVal CanSave As Boolean = True, Optional ByVal CanClose As Boolean = True, Optional ByVal CanAddNew As Boolean = True, Optional ByVal CanEdit As Boolean = True, Optional ByVal CanDelete As Boolean = True, Optional ByVal CanSearch As Boolean = True, Optional ByVal CanPrint As Boolean = True)
        ' Each toolbar button is mirrored on the matching form button. For example,
        ' HabilitarBarra(False, True, False, ...) leaves only Close and ctrCancelar enabled.
        ctrToolItemSave.Enabled = CanSave
        ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = CanClose
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' A hidden toolbar item stays disabled whatever its argument says.
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, CanAddNew)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, CanEdit)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, CanDelete)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, CanSearch)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, CanPrint)
    End Sub

    Private Sub ctrTabControl_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged
        Select Case True
            Case e.NewTab Is ctrTabItemGenerales
                ' Focus moves only to an enabled input, so in read-only mode switching tabs leaves
                ' focus where it was.
                If ctrModificarCosto.Enabled Then ctrModificarCosto.Focus()

            Case e.NewTab Is ctrTabItemFiscales
                If ctrSolicitarDocumentos.Enabled Then ctrSolicitarDocumentos.Focus()

        End Select
    End Sub

    Private Sub ctrForm_GotFocus(sender As Object, e As EventArgs) Handles ctrModificarCosto.GotFocus, ctrSolicitarDocumentos.GotFocus
        ' sender is late-bound, so Text and MaxInputLength are resolved at run time; the counter
        ' is shown only for text-box senders.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & MensajeRestantesMensaje & FormatNumber(sender.MaxInputLength, 0)
            If ctrStatusBarCaracteresDisponibles.Visible = False Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrForm_LostFocus(sender As Object, e As EventArgs) Handles ctrModificarCosto.LostFocus, ctrSolicitarDocumentos.LostFocus
        ' The status bar is relaid out only when the counter's visibility actually changes.
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrForm_ValueChanged(sender As Object, e As EventArgs) Handles ctrModificarCosto.SelectedIndexChanged, ctrSolicitarDocumentos.ValueChanged
        ' The double negation reduces to the sender's DesBloquearEvento being True (read
        ' late-bound), so changes are recorded only while that property is set.
        If Not CBool(Not sender.DesBloquearEvento) Then
            Modificado = True
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & MensajeRestantesMensaje & FormatNumber(sender.MaxInputLength, 0)
            End If
            ChangeNotificación(MensajeCambiosSinGuardar)
            ' Save is enabled only in the editable state with permission. For example, a change
            ' made while in Mostrar leaves ctrGuardar disabled.
            CanSave = CanEdit AndAlso FormularioAcción = FormularioAcciónEnum.cfnNuevo
            ctrGuardar.Enabled = CanSave
        End If
    End Sub

    Private Sub ctrGuardar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        If Not CBool(Not sender.DesBloquearEvento) Then
            Select Case True
                '1. Guardar
                Case sender Is ctrGuardar
                    ' objRegistro must already hold a loaded record; the values are copied into it
                    ' on the UI thread before the worker saves it.
                    With objRegistro
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)
                        ChangeNotificación(MensajeGrabandoInformación)
                        Refresh()

                        'Propiedades Comunes de Objetos de Negocios
                        .ModificarCosto = ctrModificarCosto.SelectedIndex
                        .SolicitarDocumentos = ctrSolicitarDocumentos.Value

                        'Lanzando Background worker
                        Dim BackgrounWorkerArguments As ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos = New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos
                        BackgrounWorkerArguments.Operación = ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' If the worker is busy, the save is not started and the form stays
                        ' locked.
                        If ctrBackgroundWorker.IsBusy = False Then ctrBackgroundWorker.RunWorkerAsync(BackgrounWorkerArguments)
                    End With

                    '2. Cerrar
                Case sender Is ctrCancelar
                    ' On a modally shown form, setting DialogResult closes it, which passes
                    ' through Me_FormClosing and its unsaved-changes prompt.
                    Me.DialogResult = DialogResult.Cancel
            End Select
        End If
    End Sub

    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' Runs on the worker thread and only touches objRegistro and the argument object, never
        ' the controls.
        Dim ListaParámetros As ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos = CType(e.Argument, ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos)

        Try
            Select Case ListaParámetros.Operación
                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' The load creates a fresh record instance. Because objRegistro is declared
                    ' WithEvents, the assignment also moves event handling to the new instance.
                    objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Parámetros.Registro
                    objRegistro.FillRecord(Nothing)

                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Saves the instance whose values the Save handler copied from the controls.
                    objRegistro.UpdateRecord()

            End Select

            'Grabando parámetros de salida del background worker
            ListaParámetros.OperaciónCorrecta = True
            ' The same argument object is returned, so RunWorkerCompleted can tell which operation
            ' finished.
            e.Result = ListaParámetros

        Catch ex As Exception
            'Grabando parámetros de salida del background worker
            ListaParámetros.Excepción = ex
            ListaParámetros.HasExcepción = True
            ListaParámetros.OperaciónCorrecta = False
            ' The exception is caught and returned in Result instead of being rethrown, so
            ' completion handling always reads e.Result instead of e.Error.
            e.Result = ListaParámetros

        End Try
    End Sub

    Private Sub CtrBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Runs on the UI thread after DoWork, whatever the outcome.
        Dim ListaParámetros As ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos = CType(e.Result, ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos)

        If ListaParámetros.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            ' Unlocking happens before the state change so that CambiarFormulario's enabled
            ' settings stay in effect.
            DesbloquearControles(True)

            Select Case ListaParámetros.Operación
                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    FormularioAcción = FormularioAcciónEnum.cfnMostrar
                    CambiarFormulario()

                    ' The record is first shown read-only. When the form was opened for editing
                    ' and the user may edit, it then switches to the editable state and focuses
                    ' the first input.
                    If CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.fdaEditar Then
                        FormularioAcción = FormularioAcciónEnum.cfnNuevo
                        CambiarFormulario()
                        ' Cleared again because the second state change can raise the change
                        ' handlers.
                        Modificado = False
                        ctrModificarCosto.Focus()
                    End If

                    'Grabando Status
                    ChangeNotificación(MensajeCambiosSinGuardar)

                    'Restableciendo el cursor a su estado original
                    Cursor = Cursors.Default

                Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Modificado was already cleared above, so the close triggered here skips the
                    ' unsaved-changes prompt.
                    DialogResult = DialogResult.Yes

            End Select

        Else
            If ListaParámetros.HasExcepción Then
                ' Database errors are reported with their details; other failures unlock the form
                ' and show the exception message.
                If TypeOf ListaParámetros.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ' Both failure branches recover the same way (notification, progress off,
                    ' controls unlocked, cursor reset) and differ only in how the error is shown.
                    ChangeNotificación(MensajeCambiosSinGuardar)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    ShowErrorMessage(CType(ListaParámetros.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
                Else
                    ChangeNotificación(MensajeCambiosSinGuardar)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    MessageBox.Show(Me, ListaParámetros.Excepción.Message, MensajeErrorInesperado, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If

        ' Runs after both the success and failure handling, so a Ninguna operation closes the form
        ' whatever its outcome.
        If ListaParámetros.Operación = ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.Ninguna Then Close()
    End Sub

#End Region
#End Region

End Class
End Namespace
