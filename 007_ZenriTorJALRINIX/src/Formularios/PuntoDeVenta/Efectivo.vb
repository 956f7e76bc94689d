' A modal dialog records one cash movement against a till, either an entry or a withdrawal, as
' chosen by _Tipo. Load applies permissions and the title. Shown locks the form and runs a load
' pass on the background worker. When that pass completes, the form switches to Buscar mode,
' clearing and enabling the amount and concept inputs. Editing them enables Guardar once the
' amount is positive and the concept is not blank. Saving builds a Registro, stores it on the
' worker thread, prints a ticket if a printer is configured, then closes with DialogResult OK.
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal

Namespace Formularios.PuntoDeVenta
Public Class Efectivo
#Region "Procedimientos generados por el Diseñador"
    ''' <summary>
    ''' Holds the movement being saved. It is created only when Guardar is clicked, cleared whenever
    ''' the form resets to Ninguno or Buscar, and read back to fill the inputs in
    ''' EndUserLicenseAggrement mode.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.PuntoDeVenta.Efectivo.Registro

    Public Sub New()
        InitializeComponent()

        InicializaControles()
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

#End Region

    ''' <summary>
    ''' The caller sets these public fields before the form loads. _Tipo picks the title in Load and
    ''' is copied into the record on save; any value other than the two handled ones leaves
    ''' ctrTipo's text unchanged.
    ''' </summary>
    Public _Tipo As Enumeraciones.TipoMovimientosEnum = Enumeraciones.TipoMovimientosEnum.Ninguno
    Public _Caja As String = Nulo
    ''' <summary>
    ''' When this equals Nulo, the completion handler skips ticket printing after a save.
    ''' </summary>
    Public _ImpresoraTickets As String = Nulo
    Public _ConfiguraciónReporte As String = Nulo

    Private Imagen As Object = Nothing

#Region "Métodos Privados"

    Private Sub Formulario_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        'Permisos de Acciones Especiales
        AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        'Permisos para agregar
        CanAddNew = Not (UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar))

        'Permisos para editar
        CanEdit = Not (UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar))

        'Permisos para eliminar
        CanDelete = Not (UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar))

        ' These two containers are registered before the first BloquearControles call in Shown, so
        ' the whole work area and button bar are locked while the worker runs.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        'Definir propiedades de los botones
        ctrToolItemNew.OptionGroup = Nulo
        ctrToolItemEdit.OptionGroup = Nulo
        ctrToolItemDelete.OptionGroup = Nulo

        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False

        ctrToolItemDelete.Text = My.Resources.Cadenas.TextoBarButtonItemDeleteItem

        If Me._Tipo = Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then
            ctrTipo.Text = My.Resources.Cadenas.TituloEntrada
        ElseIf Me._Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
            ctrTipo.Text = My.Resources.Cadenas.TituloSalida
        End If

        ' Stretches the concept box to fill the shadow panel below its top edge, leaving a
        ' 30-pixel margin at the bottom.
        ctrConcepto.Height = ctrShadowPanel.Height - ctrConcepto.Top - 30

        'Inicializamos la acción del formulario
        FormularioAcción = FormularioAcciónEnum.Ninguno

        ActualizaControlesDeAcción()

        ' Showing and refreshing here lets the form paint before Shown posts the loading notice
        ' and starts the worker.
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Formulario_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(MensajeCargandoInformación)
        Me.Refresh()

        'Iniciamos la carga asíncrona de la información
        Dim argumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' The IsBusy guard avoids the InvalidOperationException that BackgroundWorker throws when
        ' RunWorkerAsync is called while an operation is still running.
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(argumentos)
    End Sub

    Private Sub Formulario_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is always swallowed at form level. In the amount field it moves focus forward as
        ' Tab would, which takes the user to the concept.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True

            Select Case True
                Case Me.ActiveControl Is ctrImporte
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrConcepto
            End Select
        End If
    End Sub

    Private Sub Formulario_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

        End Select
    End Sub

    Private Sub Formulario_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused while the worker runs, so the completion handler always finds the
        ' form open.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Return
        ElseIf FormularioAcción = FormularioAcciónEnum.EndUserLicenseAggrement Then
            'Cambiamos la acción del formulario
            FormularioAcción = FormularioAcciónEnum.Buscar
            ActualizaControlesDeAcción()

            'Cambiamos el foco al primer control
            ctrImporte.Focus()

            'Cancelamos el cierre del formulario
            e.Cancel = True
        End If
    End Sub

    Private Sub ActualizaControlesDeAcción()
        ' Each mode sets the buttons, input enabling, field values and the Modificado flag
        ' together. Ninguno and Buscar leave only Close enabled. Guardar is later enabled
        ' separately, from the edit handler.
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Ninguno
                ActualizarBotonesDeAcción(False, True, False, False, False, False, False)
                objRegistro = Nothing

                'CONTROLES AVANZADOS

                ctrImporte.Enabled = False
                ctrConcepto.Enabled = False

                'CONTROLES DE DATOS
                ctrImporte.Value = 0
                ctrConcepto.Text = Nulo

                'BANDERAS
                Modificado = False
            Case FormularioAcciónEnum.Buscar
                ActualizarBotonesDeAcción(False, True, False, False, False, False, False)
                objRegistro = Nothing

                'CONTROLES AVANZADOS
                ctrImporte.Enabled = True
                ctrConcepto.Enabled = True

                'CONTROLES DE DATOS
                ctrImporte.Value = 0
                ctrConcepto.Text = Nulo

                FormularioAcción = FormularioAcciónEnum.Buscar

                'BANDERAS
                Modificado = False
            Case FormularioAcciónEnum.EndUserLicenseAggrement
                ' This mode shows the stored record read-only; Delete follows the user's delete
                ' permission.
                ActualizarBotonesDeAcción(False, True, False, False, CanDelete, False, False)

                'CONTROLES AVANZADOS

                ctrImporte.Enabled = False
                ctrConcepto.Enabled = False

                'Obtenemos el registro
                With objRegistro
                    'CONTROLES DE DATOS
                    ctrImporte.Value = .Total
                    ctrConcepto.Text = .Comentario
                End With

                'BANDERAS
                Modificado = False
        End Select
    End Sub

    Private Sub Formulario_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub Eventos_Disparar(MensajePersonalizado As String) Handles MyBase.ToolBarItemActionChange

    End Sub

#End Region

#Region "Métodos Protegidos"

    ''' <summary>
    ''' Save and Close are mirrored onto the on-form ctrGuardar and ctrCancelar buttons. A hidden
    ''' toolbar item is always disabled whatever its argument: for example, a hidden
    ''' ctrToolItemDelete with Eliminar True ends up disabled.
    ''' </summary>
    Private Sub ActualizarBotonesDeAcción(Optional Guardar As Boolean = True, Optional Cerrar As Boolean = True, Optional Nuevo As Boolean = True, Optional Editar As Boolean = True, Optional Eliminar As Boolean = True, Optional Buscar As Boolean = True, Optional Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub

#End Region

#Region "Eventos"

    Private Sub ctrControl_GotFocus(sender As Object, e As System.EventArgs) Handles ctrImporte.GotFocus, ctrConcepto.GotFocus
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ' Shows characters used against MaxLength, for example "12 de 255" for a 12-character
            ' concept with a 255 limit.
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    Private Sub ctrControl_LostFocus(sender As Object, e As System.EventArgs) Handles ctrImporte.LostFocus, ctrConcepto.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    Private Sub ctrControl_ValueChanged(sender As Object, e As System.EventArgs) Handles ctrImporte.ValueChanged, ctrConcepto.TextChanged
        ' Only changes made by the user in a focused control count. The resets in
        ' ActualizaControlesDeAcción, which set the value to 0 and the text to Nulo, therefore do
        ' not mark the form as modified or touch Guardar.
        If Not sender.Focused Then Return

        Modificado = True

        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
        End If

        ChangeNotificación(MensajePresentarTipoAcción)
        ' Saving needs all three conditions: Buscar mode, a positive amount and a trimmed concept
        ' different from Nulo. For example, an amount of 0 with any concept leaves Guardar
        ' disabled; 150 with "Cambio" enables it.
        CanSave = FormularioAcción = FormularioAcciónEnum.Buscar
        CanSave = CanSave AndAlso ctrImporte.Value > 0
        CanSave = CanSave AndAlso Not ctrConcepto.Text.Trim = Nulo
        ctrGuardar.Enabled = CanSave
    End Sub

    Private Sub ctrButtonX_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrToolItemDelete.Click
        ' A disabled sender is ignored, so a save cannot start while the CanSave check keeps
        ' ctrGuardar off.
        If Not sender.Enabled Then Return
        Select Case True
            Case sender Is ctrGuardar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)
                Me.Refresh()

                objRegistro = New Database.Módulos.PuntoDeVenta.Efectivo.Registro
                With objRegistro
                    ' The record takes its branch from the global working branch through Clonar.
                    ' It also takes the type, the till, and the local clock at the moment of
                    ' saving.
                    EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                    .Tipo = _Tipo
                    .Fecha = Now()
                    .Comentario = ctrConcepto.Text
                    .Total = ctrImporte.Value
                    .Caja = Me._Caja
                End With

                'Iniciamos la carga asíncrona de la información
                Dim argumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}

                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(argumentos)
            Case sender Is ctrCancelar
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' The same handler serves both operations. The loading pass has no case here, so it just
        ' reports success, and only a save touches the database.
        Dim argumentos As BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    objRegistro.AddRecord()
            End Select

            argumentos.OperaciónCorrecta = True
            e.Result = argumentos
        Catch ex As Exception
            argumentos.Excepción = ex
            argumentos.HasExcepción = True
            argumentos.OperaciónCorrecta = False
            e.Result = argumentos
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. A save reaches here only after AddRecord has returned,
    ''' so the ticket is printed only for a stored movement. A MySqlException shows a message; any
    ''' other exception unlocks the form and shows one too.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim argumentos As BackgroundWorker.Argumentos = e.Result
        If argumentos.OperaciónCorrecta Then
            Modificado = False

            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    Formulario_DatabaseActionChanged()

                    'Cambiamos la acción del formulario
                    FormularioAcción = FormularioAcciónEnum.Buscar
                    ActualizaControlesDeAcción()

                    Modificado = False

                    'Cambiamos el foco al primer control
                    ctrImporte.Focus()

                    ChangeNotificación(MensajePresentarTipoAcción)
                    Me.Cursor = Cursors.Default
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Printing runs before the reset below, which sets objRegistro to Nothing, so
                    ' the ticket still sees the saved record.
                    If Not Me._ImpresoraTickets = Nulo Then
                        ImprimeEfectivo(Me, Me._ConfiguraciónReporte, Me._ImpresoraTickets, objRegistro)
                    End If

                    DatabaseAcción = DatabaseAcciónEnum.Insertar
                    ' Close runs while the action is still Buscar, so FormClosing does not cancel
                    ' it. The reset to Ninguno then clears the inputs and flags before
                    ' DialogResult is set to OK.
                    Me.Close()
                    FormularioAcción = FormularioAcciónEnum.Ninguno
                    ActualizaControlesDeAcción()

                    ChangeNotificación(MensajePresentarTipoAcción)
                    Me.Cursor = Cursors.Default

                    Me.DialogResult = Windows.Forms.DialogResult.OK
            End Select
        Else
            If argumentos.HasExcepción Then
                ' Both exception branches restore the notification, progress bar, locks and cursor
                ' before showing the error. The form stays open in its current mode so the user
                ' can retry the save.
                If TypeOf argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(MensajePresentarTipoAcción)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(CType(argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else
                    ChangeNotificación(MensajePresentarTipoAcción)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(argumentos.Excepción, Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                End If
            End If
        End If

        'Salimos del formulario si es que estamos insertando un registro
        If argumentos.Operación = BackgroundWorker.OperacionesEnum.CargandoControlesBusquedaAvanzadaCampoTexto Then
            DatabaseAcción = DatabaseAcciónEnum.Insertar
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
