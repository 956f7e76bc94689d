' Drives a bank-movement capture window: the user picks a movement type, then either generates the
' next folio for a new document or finds an existing one, then chooses an account and fills date,
' amount, category and concept before saving, or views the existing document and cancels it. The
' stage held in FormularioAcción is the shared state; EstadoDelFormulario turns each stage into
' enabled fields, cleared values and toolbar buttons, and FormClosing walks the stages backward
' instead of closing. Every database call runs on one BackgroundWorker: handlers lock the window
' and start an operation, DoWork fills objRegistro, the configuration fields or the argument's
' result slot, and RunWorkerCompleted applies that on the UI thread and moves to the next stage.
' Each start is guarded by IsBusy, so a request made while another operation runs is skipped.
#Region "Declaraciones Imports"
Imports ZenriTor.JALRINIX.Módulos
#End Region

Namespace Formularios.Bancos
Public Class Movimientos

#Region "Atributos"
    ''' <summary>
    ''' Used twice in the configuration load: as the first number tried when scanning special
    ''' actions, a scan that runs from this value up to 30, and as the identifier placed in the
    ''' Where clause that loads movement types. Changing it shifts both.
    ''' </summary>
    Private códigoMódulo As Integer = 3
    ''' <summary>
    ''' Stays Nothing when the style on ctrCuenta supplies no button color. Only a non-Nothing value
    ''' triggers recoloring of the search icons, and it is cast to Color at that point.
    ''' </summary>
    Private colorBotón As Object = Nothing 'Color de los botones de búsqueda
#End Region

#Region "Propiedades"

#Region "objRegistro"
    ''' <summary>
    ''' Holds the document being viewed, saved or cancelled. Save builds it on the UI thread before
    ''' DoWork calls AddRecord, cancel relies on it still holding the viewed document, and most
    ''' stages of EstadoDelFormulario set it back to Nothing, so the Consultando stage must only be
    ''' entered after it has been assigned.
    ''' </summary>
    Public WithEvents objRegistro As JALRINIX.Database.Módulos.Bancos.Documentos.Registro
#End Region

#Region "objConfiguraciónBancos"
    ''' <summary>
    ''' Filled during the initial load. ValidarSaldo reads its ValidarSaldo setting, so a save that
    ''' checks the balance depends on that load having finished.
    ''' </summary>
    Private WithEvents objConfiguraciónBancos As JALRINIX.Database.Módulos.Bancos.Configuración.Parámetros.Registro
#End Region

#Region "objConfiguraciónMovimientos"
    ''' <summary>
    ''' Movement types the user is authorized for, filled in the background load and then bound as
    ''' the data source of ctrTipo; when the load returns no rows the window shows a message and
    ''' closes.
    ''' </summary>
    Private WithEvents objConfiguraciónMovimientos As JALRINIX.Database.Módulos.Bancos.Configuración.Movimientos.Colección
#End Region

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Builds the controls, sizes the window and prepares the search-button icons; no data is
    ''' loaded here, that starts once the window is shown.
    ''' </summary>
    Public Sub New()

        'Inicializa los controles de la ventana
        InitializeComponent()

        'Inicializa los controles de catálogo genérico
        InicializaControles()

        ' The width is 60 percent of the working area of the screen that holds the main container,
        ' rounded by CInt; a 1920-pixel working area gives 1152. Only the width changes, the
        ' designer height is kept.
        Dim ancho As Integer = CInt(Screen.FromControl(ZonaJALRINIX.ContainerControlPrincipal).WorkingArea.Width * 0.6)
        Dim alto As Integer = Me.Height

        Me.Size = New Size(ancho, alto)
        Me.StartPosition = FormStartPosition.CenterScreen

        'Imágenes de los botones de búsqueda
        ctrFolio.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.CURRENCY_16X16, 12, 12)
        ' On the folio field the first button asks for the next folio and the second opens a
        ' search, which is why they get different icons; the account and category fields have a
        ' single search button.
        ctrFolio.ButtonCustom2.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.buscar16X16, 12, 12)

        ctrCuenta.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.buscar16X16, 12, 12)

        ctrRubro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.buscar16X16, 12, 12)

        ' One color, read from the style assigned to ctrCuenta, is applied to every search icon so
        ' all buttons match.
        colorBotón = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(ctrCuenta), My.Resources.ordinal_color_boton)

        ' Recoloring works on the already resized 12-by-12 images, and all four icons are treated
        ' with identical color arguments.
        If (colorBotón IsNot Nothing) Then
            'Cambiando el color de las imágenes
            Me.ctrFolio.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.ctrFolio.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorBotón, System.Drawing.Color), True)
            Me.ctrFolio.ButtonCustom2.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.ctrFolio.ButtonCustom2.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorBotón, System.Drawing.Color), True)
            Me.ctrCuenta.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.ctrCuenta.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorBotón, System.Drawing.Color), True)
            Me.ctrRubro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.ctrRubro.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorBotón, System.Drawing.Color), True)
        End If

    End Sub
#End Region

#Region "Eventos"

#Region "Load"
    ''' <summary>
    ''' Reads the user's rights for this window's authorization key, configures the toolbar and sets
    ''' the initial Ninguna stage, in which every field stays disabled until the background load
    ''' completes.
    ''' </summary>
    Private Sub Movimientos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Cambiar el apuntador del mouse
        Me.Cursor = Cursors.WaitCursor

        'Herramientas generales
        Me.AccionesEspeciales = JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' The action parameters act as a denial list: each right is granted only when its
        ' parameter is absent, so an empty list grants add, edit and delete.
        Me.CanAddNew = Not JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroAgregar)
        Me.CanEdit = Not JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroEditar)
        Me.CanDelete = Not JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(JALRINIX.Módulos.Constantes.ParámetroEliminar)

        'Controles a bloquear
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' These two containers are what BloquearControles locks while a background operation runs.
        Me.ControlesABloquear.Add(ctrButtonsBar)

        'Toolbar
        Me.ctrToolItemNew.OptionGroup = Constantes.CadenaVacía
        ' Clearing the option group and the checked state makes New, Edit and Delete behave as
        ' plain buttons rather than a set of checked options.
        Me.ctrToolItemEdit.OptionGroup = Constantes.CadenaVacía
        Me.ctrToolItemDelete.OptionGroup = Constantes.CadenaVacía

        Me.ctrToolItemNew.Checked = False
        Me.ctrToolItemEdit.Checked = False
        Me.ctrToolItemDelete.Checked = False

        ' The delete item is relabelled because in this window it cancels the viewed document
        ' through CancelRecord rather than removing it.
        Me.ctrToolItemDelete.Text = My.Resources.ctrToolItemDelete_Text_Cancelar

        'Áreas de texto
        ctrConcepto.Height = ctrShadowPanel.Height - ctrConcepto.Top - 30

        'Estableciendo la acción principal sobre el formulario nuevamente
        Me.FormularioAcción = FormularioAcciónEnum.Ninguna

        ' Applies the Ninguna stage: every field disabled and cleared, with closing as the only
        ' toolbar action enabled.
        EstadoDelFormulario()

        ' Showing and repainting here lets the window appear before the Shown handler locks it and
        ' starts the load.
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Starts the configuration load. The window stays locked with the progress indicator on until
    ''' RunWorkerCompleted unlocks it, both on success and on a caught error.
    ''' </summary>
    Private Sub Movimientos_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        'Bloquear los controles
        Me.BloquearControles(True)

        'Cambiar el progreso control a true
        Me.ChangeProgresoControl(True, True)

        'Cambiando la notificación
        Me.ChangeNotificación(JALRINIX.Módulos.Constantes.MensajeCargandoInformación)
        Me.Refresh()

        'Cargando los datos
        Dim args As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' RunWorkerAsync raises an exception when the worker is already running, so each start in
        ' this class is guarded by IsBusy.
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(args)

    End Sub
#End Region

#Region "DatabaseActionChanged"
    Private Sub Movimientos_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub
#End Region

#Region "KeyPress"
    ''' <summary>
    ''' Enter moves the capture forward: on the type selector it confirms the type and opens folio
    ''' entry, on the other listed fields it acts as Tab, and on the concept it does nothing. The
    ''' key is marked handled before any branch, so it is consumed in every case.
    ''' </summary>
    Private Sub Movimientos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress

        ' Keys.Return has the value 13, so this compares against the carriage-return character.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            'Eliminando la resaltación del control
            e.Handled = True

            ' Select Case True runs the first branch whose condition is True, here the one naming
            ' the focused control; when none matches, only the handled flag has changed.
            Select Case True
                Case Me.ActiveControl Is ctrTipo
                    ' Confirming the type puts the window in the folio-entry stage, which enables
                    ' only the folio field and clears everything after it.
                    Me.FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro

                    Me.EstadoDelFormulario()

                    ctrFolio.Focus()
                    Return
                Case Me.ActiveControl Is ctrFolio
                    Me.ProcessTabKey(True)
                    Return
                Case Me.ActiveControl Is ctrCuenta
                    Me.ProcessTabKey(True)
                    Return
                Case Me.ActiveControl Is ctrNombreCuenta
                    Me.ProcessTabKey(True)
                    Return
                Case Me.ActiveControl Is ctrFecha
                    Me.ProcessTabKey(True)
                    Return
                Case Me.ActiveControl Is ctrRubro
                    Me.ProcessTabKey(True)
                    Return
                Case Me.ActiveControl Is ctrImporte
                    Me.ProcessTabKey(True)
                    Return
                Case Me.ActiveControl Is ctrConcepto
                    Return
            End Select
        End If
    End Sub
#End Region

#Region "KeyDown"
    ''' <summary>
    ''' F6 opens the search of the focused field; on the folio it presses the second button, the
    ''' search, not the next-folio button. Suppressing the key keeps the focused control from also
    ''' processing F6.
    ''' </summary>
    Private Sub Movimientos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                Select Case True
                    Case Me.ActiveControl Is ctrFolio
                        ctrFolio.PerformButtonCustom2Click()
                        Return
                    Case Me.ActiveControl Is ctrCuenta
                        ctrCuenta.PerformButtonCustomClick()
                        Return
                    Case Me.ActiveControl Is ctrRubro
                        ctrRubro.PerformButtonCustomClick()
                End Select
        End Select
    End Sub
#End Region

#Region "FormClosing"
    ''' <summary>
    ''' Closing acts as a back step. Viewing a document or entering the account returns to folio
    ''' entry, folio entry returns to type selection, and the detail stage asks for confirmation and
    ''' returns to account entry; the Ninguna and Consultado stages let the window close.
    ''' </summary>
    Private Sub Movimientos_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        'Verificando el estado del worker
        If (Me.ctrBackgroundWorker.IsBusy) Then
            'Evento cancelado
            e.Cancel = True
            ' While a background operation runs the close is refused, so the window cannot go away
            ' while an operation still has to report back.
            Return
        End If

        ' Viewing a found document is checked first; it returns to folio entry so another folio
        ' can be typed.
        If (Me.FormularioAcción = FormularioAcciónEnum.Consultando) Then
            'Regresando al estado anterior
            Me.FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro

            'Cambiando el estado del formulario
            Call Me.EstadoDelFormulario()

            'Dando el foco al control
            ctrFolio.Focus()

            'Evento cancelado
            e.Cancel = True
            Return
        End If

        'Cada estado regresa al anterior en lugar de cerrar el formulario
        Select Case Me.FormularioAcción
            ' Leaving folio entry goes back to choosing the movement type, which clears the folio.
            Case FormularioAcciónEnum.ConsultandoRegistro
                'Regresando a la selección del tipo
                Me.FormularioAcción = FormularioAcciónEnum.Consultado

                'Cambiando el estado del formulario
                Call Me.EstadoDelFormulario()

                'Dando el foco al control
                ctrTipo.Focus()

                'Evento cancelado
                e.Cancel = True
                Return
            ' Leaving account entry discards the generated folio, because the folio-entry stage
            ' clears it.
            Case FormularioAcciónEnum.Editando
                'Regresando a la captura del folio
                Me.FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro

                'Cambiando el estado del formulario
                Call Me.EstadoDelFormulario()

                'Dando el foco al control
                ctrFolio.Focus()

                'Evento cancelado
                e.Cancel = True
                Return

            ' The detail stage asks before discarding; the default button is the second one, so
            ' pressing Enter on the prompt keeps the capture. Answering Yes does not close the
            ' window either: it goes back to account entry, which clears the account and detail
            ' fields.
            Case FormularioAcciónEnum.Mostrando
                'Preguntando si realmente desea salir
                If Mensajes.ShowNotSaveMessage(Me, My.Resources.Salir, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "JALRINIX", True, Nothing, 0).Resultado <> Windows.Forms.DialogResult.Yes Then
                    'Evento cancelado
                    e.Cancel = True
                    Return
                End If

                'Registro rechazado
                Me.FormularioAcción = FormularioAcciónEnum.Editando

                'Cambiando el estado del formulario
                Call Me.EstadoDelFormulario()

                'Dando el foco al control
                ctrCuenta.Focus()

                'Evento cancelado
                e.Cancel = True

            ' These two stages leave e.Cancel untouched, so the close goes ahead; the automatic
            ' close after an empty configuration load relies on the window still being in the
            ' Ninguna stage.
            Case FormularioAcciónEnum.Ninguna, FormularioAcciónEnum.Consultado
                'Saliendo normalmente del registro sin preguntar si lo guarda

        End Select
    End Sub
#End Region

#End Region

#Region "Métodos"

#Region "EstadoDelFormulario"
    ''' <summary>
    ''' Turns the current stage into the window's layout. Each branch sets the toolbar, enables the
    ''' fields the user works on next and clears the fields from that step onward, then resets
    ''' Modificado. Callers set FormularioAcción first and call this right after; a stage not listed
    ''' here changes nothing.
    ''' </summary>
    Private Sub EstadoDelFormulario()
        Select Case Me.FormularioAcción
            ' Ninguna is the stage during loading. Fields are disabled before being cleared so the
            ' change handler returns early and the clearing is not counted as a user edit.
            Case FormularioAcciónEnum.Ninguna
                'Herramientas generales
                Me.BloquearHerramientas(False, True, False, False, False, False, False)

                ' Dropping the document here means every stage before viewing starts without a
                ' loaded document.
                Me.objRegistro = Nothing

                'Controles de texto
                ctrTipo.Enabled = False
                ctrFolio.Enabled = False
                ctrCuenta.Enabled = False
                ctrNombreCuenta.Enabled = False
                ctrFecha.Enabled = False
                ctrImporte.Enabled = False
                ctrRubro.Enabled = False
                ctrConcepto.Enabled = False

                'Asignando datos a los controles
                'Controles de tipo texto
                ctrFolio.Text = Constantes.CadenaVacía
                ctrFolio.RegistroSeleccionado = Nothing

                ctrCuenta.Text = Constantes.CadenaVacía
                ctrCuenta.RegistroSeleccionado = Nothing

                ctrNombreCuenta.Text = Constantes.CadenaVacía

                ' The date resets to the current date and time and the amount to zero, which by
                ' itself keeps saving disabled since the amount must be above zero.
                ctrFecha.Value = Now
                ctrImporte.Value = 0

                ctrRubro.Text = Constantes.CadenaVacía
                ctrRubro.RegistroSeleccionado = Nothing

                ctrConcepto.Text = Constantes.CadenaVacía

                'Bloqueando por default
                ctrEstatus.StopFlash()
                ' The status label is shown only while viewing an existing document.
                ctrEstatus.Visible = False

                Me.ctrToolItemDelete.Enabled = False

                Me.Modificado = False

            ' Type-selection stage: only the movement type can be changed, everything after it is
            ' cleared.
            Case FormularioAcciónEnum.Consultado
                'Herramientas generales
                Me.BloquearHerramientas(False, True, False, False, False, False, False)

                Me.objRegistro = Nothing

                'Controles de texto
                ctrTipo.Enabled = True
                ctrFolio.Enabled = False
                ctrCuenta.Enabled = False
                ctrNombreCuenta.Enabled = False
                ctrFecha.Enabled = False
                ctrImporte.Enabled = False
                ctrRubro.Enabled = False
                ctrConcepto.Enabled = False

                'Asignando datos a los controles
                'Controles de tipo texto
                ctrFolio.Text = Constantes.CadenaVacía
                ctrFolio.RegistroSeleccionado = Nothing

                ctrCuenta.Text = Constantes.CadenaVacía
                ctrCuenta.RegistroSeleccionado = Nothing

                ctrNombreCuenta.Text = Constantes.CadenaVacía

                ctrFecha.Value = Now
                ctrImporte.Value = 0

                ctrRubro.Text = Constantes.CadenaVacía
                ctrRubro.RegistroSeleccionado = Nothing

                ctrConcepto.Text = Constantes.CadenaVacía

                'Bloqueando por default
                ctrEstatus.StopFlash()
                ctrEstatus.Visible = False

                Me.ctrToolItemDelete.Enabled = False

                Me.FormularioAcción = FormularioAcciónEnum.Consultado

                Me.Modificado = False

            ' Folio-entry stage: only the folio is editable and it starts empty; from here the
            ' user either generates the next folio or finds an existing document.
            Case FormularioAcciónEnum.ConsultandoRegistro
                'Herramientas generales
                Me.BloquearHerramientas(False, True, False, False, False, False, False)

                Me.objRegistro = Nothing

                'Controles de texto
                ctrTipo.Enabled = False
                ctrFolio.Enabled = True
                ctrCuenta.Enabled = False
                ctrNombreCuenta.Enabled = False
                ctrFecha.Enabled = False
                ctrImporte.Enabled = False
                ctrRubro.Enabled = False
                ctrConcepto.Enabled = False

                'Asignando datos a los controles
                'Controles de tipo texto
                ctrFolio.Text = Constantes.CadenaVacía
                ctrFolio.RegistroSeleccionado = Nothing

                ctrCuenta.Text = Constantes.CadenaVacía
                ctrCuenta.RegistroSeleccionado = Nothing

                ctrNombreCuenta.Text = Constantes.CadenaVacía

                ctrFecha.Value = Now
                ctrImporte.Value = 0

                ctrRubro.Text = Constantes.CadenaVacía
                ctrRubro.RegistroSeleccionado = Nothing

                ctrConcepto.Text = Constantes.CadenaVacía

                'Bloqueando por default
                ctrEstatus.StopFlash()
                ctrEstatus.Visible = False

                Me.ctrToolItemDelete.Enabled = False

                Me.FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro

                ' The folio field is enabled at this point, so the change handler runs and
                ' recomputes CanSave, which is False outside the detail stage and disables the
                ' save button.
                ctrFolio_Cuenta_importe_CheckedChanged(ctrFolio, EventArgs.Empty)

                Me.Modificado = False

            ' Account-entry stage for a new document. Unlike the earlier stages the folio is not
            ' cleared, because it holds the folio just generated; the account and everything after
            ' it are cleared and only the account can be edited.
            Case FormularioAcciónEnum.Editando
                'Herramientas generales
                Me.BloquearHerramientas(False, True, False, False, False, False, False)

                Me.objRegistro = Nothing

                'Controles de texto
                ctrTipo.Enabled = False
                ctrFolio.Enabled = False
                ctrCuenta.Enabled = True
                ctrNombreCuenta.Enabled = False
                ctrFecha.Enabled = False
                ctrImporte.Enabled = False
                ctrRubro.Enabled = False
                ctrConcepto.Enabled = False

                'Asignando datos a los controles
                'Controles de tipo texto
                ctrCuenta.Text = Constantes.CadenaVacía
                ctrCuenta.RegistroSeleccionado = Nothing

                ctrNombreCuenta.Text = Constantes.CadenaVacía

                ctrFecha.Value = Now
                ctrImporte.Value = 0

                ctrRubro.Text = Constantes.CadenaVacía
                ctrRubro.RegistroSeleccionado = Nothing

                ctrConcepto.Text = Constantes.CadenaVacía

                'Bloqueando por default
                ctrEstatus.StopFlash()
                ctrEstatus.Visible = False

                Me.ctrToolItemDelete.Enabled = False

                Me.FormularioAcción = FormularioAcciónEnum.Editando

                ctrFolio_Cuenta_importe_CheckedChanged(ctrFolio, EventArgs.Empty)

                ' Needed here in particular: the account field is enabled before it is cleared, so
                ' the change handler has already flagged the window as modified.
                Me.Modificado = False

            ' Detail stage, entered once a valid account is chosen. Folio, account and objRegistro
            ' are kept as they are; date, amount, category and concept become editable, and the
            ' save button is then driven by the change handler.
            Case FormularioAcciónEnum.Mostrando
                'Herramientas generales
                Me.BloquearHerramientas(False, True, False, False, False, False, False)

                'Controles de texto
                ctrTipo.Enabled = False
                ctrFolio.Enabled = False
                ctrCuenta.Enabled = False
                ctrNombreCuenta.Enabled = False
                ctrFecha.Enabled = True
                ctrImporte.Enabled = True
                ctrRubro.Enabled = True
                ctrConcepto.Enabled = True

                Me.FormularioAcción = FormularioAcciónEnum.Mostrando

                ctrFolio_Cuenta_importe_CheckedChanged(ctrFolio, EventArgs.Empty)

                Me.Modificado = False

            ' Viewing stage for a found document: the fields are filled from objRegistro but keep
            ' the disabled state of folio entry, and the toolbar delete item follows the delete
            ' right.
            Case FormularioAcciónEnum.Consultando
                'Herramientas generales
                Me.BloquearHerramientas(False, True, False, False, CanDelete, False, False)

                'Controles de texto
                ctrFolio.Enabled = False
                With objRegistro
                    ctrFolio.Text = .Folio
                    ctrCuenta.Text = .Cuenta.Código
                    ctrCuenta.RegistroSeleccionado = .Cuenta
                    ctrNombreCuenta.Text = .Cuenta.Nombre
                    ctrFecha.Value = .Fecha
                    ctrImporte.Value = .Importe
                    ctrRubro.Text = .Rubro.Código
                    ctrRubro.RegistroSeleccionado = .Rubro
                    ctrConcepto.Text = .Concepto

                    ' Active documents show the preliminary label, cancelled ones the cancelled
                    ' label, and any other status shows an empty label.
                    Dim est As String = Constantes.CadenaVacía

                    Select Case .Estatus
                        Case Constantes.EstatusActivo
                            est = My.Resources.EstatusPreliminar

                        Case Constantes.EstatusCancelado
                            est = My.Resources.EstatusCancelado

                    End Select

                    ctrEstatus.Text = est
                    ctrEstatus.Visible = True
                    ctrEstatus.StartFlash(-1)

                    ' Cancelling is offered only with the delete right and only for documents that
                    ' are not already cancelled.
                    Me.ctrToolItemDelete.Enabled = CanDelete AndAlso .Estatus <> Constantes.EstatusCancelado

                End With

                Me.Modificado = False

        End Select
    End Sub
#End Region

#Region "Cargar"
    ''' <summary>
    ''' Toolbar item changes launch the application with the given code, passing this window as the
    ''' owner argument.
    ''' </summary>
    Private Sub Cargar(ByVal Código As String) Handles MyBase.ToolBarItemActionChange
        Call Aplicaciones.EjecutaAplicación(Código, Constantes.CadenaVacía, Me, DatabaseAcciónEnum.Ninguna, False, Nothing)
    End Sub
#End Region

#Region "BloquearHerramientas"
    ''' <summary>
    ''' Despite the parameter names, each value is assigned directly to Enabled, so True enables the
    ''' item; the call BloquearHerramientas(False, True, False, False, False, False, False) used by
    ''' most stages leaves closing as the only enabled action. Hidden items always end up disabled,
    ''' and the save and cancel buttons mirror the save and close toolbar items.
    ''' </summary>
    Private Sub BloquearHerramientas(Optional ByVal BloquearGuardar As Boolean = True, Optional ByVal BloquearCerrar As Boolean = True, Optional ByVal BloquearAgregar As Boolean = True, Optional ByVal BloquearEditar As Boolean = True, Optional ByVal BloquearBorrar As Boolean = True, Optional ByVal BloquearBúsqueda As Boolean = True, Optional ByVal BloquearImprimir As Boolean = True)
        'Herramientas generales
        Me.ctrToolItemSave.Enabled = BloquearGuardar
        ' The save button is disabled here by every stage and is re-enabled by the change handler
        ' once CanSave is True.
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = BloquearCerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible, BloquearAgregar, False)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible, BloquearEditar, False)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible, BloquearBorrar, False)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible, BloquearBúsqueda, False)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible, BloquearImprimir, False)
    End Sub
#End Region

#Region "ctrTipo_SelectedIndexChanged"
    ''' <summary>
    ''' Only movement types that deduct from the balance ask for a category; while the field is
    ''' hidden the change handler does not require it for saving.
    ''' </summary>
    Private Sub ctrTipo_SelectedIndexChanged(ByVal sender As Object, e As EventArgs) Handles ctrTipo.SelectedIndexChanged
        Dim descuentaDelSaldo As Boolean = ctrTipo.SelectedItem.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo

        LabelX1.Visible = descuentaDelSaldo
        ctrRubro.Visible = descuentaDelSaldo

    End Sub
#End Region

#Region "ValidarSaldo"
    ''' <summary>
    ''' Returns whether the amount may be posted. With the bank setting ValidarSaldo at 0 the check
    ''' is off; otherwise the account balance must be strictly greater than the amount, so a balance
    ''' of 500 allows 499.99 but not 500. When it is not, the insufficient-balance message is shown
    ''' with the setting and its Boolean result is returned as is.
    ''' </summary>
    Private Overloads Function ValidarSaldo(ByVal objCuenta As JALRINIX.Database.Módulos.Bancos.Cuentas.Registro, ByVal Num As Double) As Boolean
        Dim res As Boolean = False

        If Me.objConfiguraciónBancos.ValidarSaldo = 0 Then
            'No se valida el saldo
            res = True
        ElseIf Convert.ToDouble(objCuenta.Saldo) > Num Then
            res = True
        Else
            'No hay saldo
            res = Mensajes.ShowSaldoInsuficiente(Me, Me.objConfiguraciónBancos.ValidarSaldo, 0)
        End If

        Return res
    End Function
#End Region

#Region "ctrControl_EsperandoSelección"
    ''' <summary>
    ''' Shows the waiting-for-selection notice while the account or category picker waits for the
    ''' user to choose.
    ''' </summary>
    Private Sub ctrCuenta_Rubro_EsperandoSelección(ByVal sender As Object) Handles ctrCuenta.EsperandoSelección, ctrRubro.EsperandoSelección
        'Cambiando la notificación
        Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub
#End Region

#Region "ctrControl_RegistroSeleccionado"
    ''' <summary>
    ''' Shared by the folio, account and category pickers, and also called directly after a search
    ''' dialog or background lookup with the chosen record in o. The control's current
    ''' RegistroSeleccionado decides validity; when its text differs from the record's code, the
    ''' field is disabled while the text is rewritten so the change handler ignores it, and o
    ''' becomes the selection. A valid folio or account advances the stage; an invalid one clears
    ''' the text and keeps focus there.
    ''' </summary>
    Private Sub ctrCuenta_Folio_Rubro_RegistroSeleccionado(ByVal sender As Object, o As Object) Handles ctrCuenta.RegistroChanged, ctrRubro.RegistroChanged, ctrFolio.RegistroChanged
        ' Determinando el control que seleccionó el registro
        Select Case True
            Case sender Is ctrFolio
                'Si el control está deshabilitado no se continua
                If Not sender.Enabled Then Return

                'Verificando si coincide el registro seleccionado con la información de la búsqueda
                If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Folio <> Constantes.CadenaVacía Then
                    If ctrFolio.Text <> ctrFolio.RegistroSeleccionado.Folio Then
                        'Valorando campos
                        ctrFolio.Enabled = False
                        ctrFolio.Text = ctrFolio.RegistroSeleccionado.Folio

                        ctrFolio.RegistroSeleccionado = o
                    End If

                    'Pasar al siguiente registro
                    Me.FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro

                    'Cambiando el estado del formulario
                    Call Me.EstadoDelFormulario()

                    'Dando el foco al siguiente control
                    ctrCuenta.Focus()
                Else
                    'Registro no válido
                    ctrFolio.Text = Constantes.CadenaVacía
                    ctrFolio.Focus()

                    Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default
                End If

            ' A valid account fills the account name and moves to the detail stage; that stage
            ' clears nothing, so the account and name written here stay.
            Case sender Is ctrCuenta
                'Si el control está deshabilitado no se continua
                If Not sender.Enabled Then Return

                'Verificando si coincide el registro seleccionado con la información de la búsqueda
                If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Código <> Constantes.CadenaVacía Then
                    If ctrCuenta.Text <> ctrCuenta.RegistroSeleccionado.Código Then
                        'Valorando campos
                        ctrCuenta.Enabled = False
                        ctrCuenta.Text = ctrCuenta.RegistroSeleccionado.Código

                        ctrCuenta.RegistroSeleccionado = o
                    End If

                    'Asignando la descripción
                    ctrNombreCuenta.Text = ctrCuenta.RegistroSeleccionado.Nombre

                    'Pasar al siguiente registro
                    Me.FormularioAcción = FormularioAcciónEnum.Mostrando

                    'Cambiando el estado del formulario
                    Call Me.EstadoDelFormulario()

                    'Dando el foco al siguiente control
                    ctrFecha.Focus()
                Else
                    'Registro no válido
                    ctrCuenta.Text = Constantes.CadenaVacía
                    ctrNombreCuenta.Text = Constantes.CadenaVacía
                    ctrCuenta.Focus()

                    Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default
                End If

            ' A category does not change the stage: the field is re-enabled after the rewrite and
            ' focus moves to the concept. The save state is recomputed in both the valid and the
            ' invalid branch.
            Case sender Is ctrRubro
                'Si el control está deshabilitado no se continua
                If Not sender.Enabled Then Return

                'Verificando si coincide el registro seleccionado con la información de la búsqueda
                If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Código <> Constantes.CadenaVacía Then
                    If ctrRubro.Text <> ctrRubro.RegistroSeleccionado.Código Then
                        'Valorando campos
                        ctrRubro.Enabled = False
                        ctrRubro.Text = ctrRubro.RegistroSeleccionado.Código

                        ctrRubro.RegistroSeleccionado = o
                        ctrRubro.Enabled = True
                    End If

                    'Dando el foco al siguiente control
                    ctrConcepto.Focus()
                Else
                    'Registro no válido
                    ctrRubro.Text = Constantes.CadenaVacía
                    ctrRubro.Focus()
                End If

                ctrFolio_Cuenta_importe_CheckedChanged(sender, EventArgs.Empty)

                Me.ChangeNotificación(Constantes.MensajeListo)

        End Select

        'Reactivando el control
        sender.Activo = True

        ' Recomputes CanSave after an accepted selection, so choosing the last missing account or
        ' category can enable saving.
        ctrFolio_Cuenta_importe_CheckedChanged(sender, EventArgs.Empty)

    End Sub
#End Region

#Region "ctrControl_IniciarBúsqueda"
    ''' <summary>
    ''' Start-search requests from the three pickers: an empty folio asks for the next folio, a
    ''' typed folio is looked up, and account and category always go through their search button.
    ''' </summary>
    Private Sub ctrCuenta_Folio_Rubro_IniciarBúsqueda(ByVal sender As Object) Handles ctrCuenta.IniciarBúsqueda, ctrRubro.IniciarBúsqueda, ctrFolio.IniciarBúsqueda
        'Determinando el objeto que causo el evento
        Select Case True
            Case sender Is ctrFolio
                If ctrFolio.Text = Constantes.CadenaVacía Then
                    'Obteniendo el siguiente folio
                    ctrFolio.PerformButtonCustomClick()
                Else
                    'Buscando el registro
                    ctrFolio.PerformButtonCustom2Click()
                End If

            Case sender Is ctrCuenta
                ctrCuenta.PerformButtonCustomClick()

            Case sender Is ctrRubro
                ctrRubro.PerformButtonCustomClick()

        End Select
    End Sub
#End Region

#Region "ctrControl_Click"
    ''' <summary>
    ''' Search buttons of the three pickers. With an empty field a modal dialog lets the user pick a
    ''' record, which is applied through the selection handler; with text typed, the window is
    ''' locked and a background lookup for that text starts. A dialog that returns Nothing leaves
    ''' everything as it was. AndAlso binds tighter than OrElse, so the availability check pairs
    ''' each sender with its own button.
    ''' </summary>
    Private Sub ctrCuenta_Folio_Rubro_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ctrRubro.ButtonCustomClick, ctrFolio.ButtonCustom2Click, ctrCuenta.ButtonCustomClick
        'Verificando que el botón esté disponible
        If sender Is ctrFolio AndAlso Not sender.ButtonCustom2.Enabled OrElse
            sender Is ctrCuenta AndAlso Not sender.ButtonCustom.Enabled OrElse
            sender Is ctrRubro AndAlso Not sender.ButtonCustom.Enabled Then Return

        'Buscando el registro solicitado
        If (sender Is ctrFolio AndAlso ctrFolio.Text.Trim.Length = 0) Then
            'Buscando el registro
            objRegistro = CType(JALRINIX.Módulos.Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.BANDOC, Core.Database.Enumeraciones.ModificadoresSqlEnum.Like, My.Resources.no_documento_ver, CInt(ctrTipo.SelectedItem.Código), Constantes.CadenaVacía, False), JALRINIX.Database.Módulos.Bancos.Documentos.Registro)

            ' A document chosen in the dialog, which is filtered by the selected type's code, is
            ' shown directly in the viewing stage and focus goes to the cancel button.
            If objRegistro IsNot Nothing Then
                'Cargando datos generales
                Call ctrCuenta_Folio_Rubro_RegistroSeleccionado(ctrFolio, objRegistro)

                'Se asigna el objeto devuelto al control
                ctrFolio.RegistroSeleccionado = objRegistro

                'Indica que el objeto ha cambiado
                ctrFolio_Cuenta_importe_CheckedChanged(sender, EventArgs.Empty)

                Me.FormularioAcción = FormularioAcciónEnum.Consultando

                Me.EstadoDelFormulario()

                ctrCancelar.Focus()
                Return
            End If
        ElseIf (sender Is ctrCuenta AndAlso ctrCuenta.Text.Trim.Length = 0) Then
            ' Unlike the folio search, the account and category dialogs receive 0 instead of the
            ' selected type's code.
            Dim obj As Object = JALRINIX.Módulos.Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.BANCTA, Core.Database.Enumeraciones.ModificadoresSqlEnum.Like, My.Resources.row_header, 0, Constantes.CadenaVacía, False)

            If obj IsNot Nothing Then
                'Cargando datos generales
                ctrCuenta.RegistroSeleccionado = obj

                Call ctrCuenta_Folio_Rubro_RegistroSeleccionado(ctrCuenta, obj)

                'Indica que el objeto ha cambiado
                ctrFolio_Cuenta_importe_CheckedChanged(sender, EventArgs.Empty)

                Return
            End If
        ElseIf (sender Is ctrRubro AndAlso ctrRubro.Text.Trim.Length = 0) Then
            Dim obj As Object = JALRINIX.Módulos.Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.BANCFGRUB, Core.Database.Enumeraciones.ModificadoresSqlEnum.Like, My.Resources.list_header, 0, Constantes.CadenaVacía, False)

            If obj IsNot Nothing Then
                'Cargando datos generales
                ctrRubro.RegistroSeleccionado = obj

                Call ctrCuenta_Folio_Rubro_RegistroSeleccionado(ctrRubro, obj)

                'Indica que el objeto ha cambiado
                ctrFolio_Cuenta_importe_CheckedChanged(sender, EventArgs.Empty)

                Return
            End If
        Else
            'Bloqueando los controles
            Call Me.BloquearControles(True)

            'Cambiando el progreso en el control
            Call Me.ChangeProgresoControl(True, True)

            'Cambiando la notificación
            Call Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Me.Refresh()

            'Lanzando la búsqueda de la informacion
            Dim args As Clases.BackgroundWorker.Argumentos = Nothing

            Select Case True
                Case sender Is ctrFolio
                    'Buscando el registro
                    args = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                Case sender Is ctrCuenta
                    'Buscando la cuenta
                    args = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetCuenta}

                Case sender Is ctrRubro
                    'Buscando el rubro
                    args = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRubro}
            End Select

            ' If another operation is running, nothing starts here and the window stays locked
            ' until that operation completes and unlocks it.
            If args IsNot Nothing AndAlso (Not Me.ctrBackgroundWorker.IsBusy) Then
                Me.ctrBackgroundWorker.RunWorkerAsync(args)
            End If

        End If
    End Sub
#End Region

#Region "ctrFolio_ButtonCustomClick"
    ''' <summary>
    ''' Next-folio button of the folio field. It locks the window and asks the worker for the next
    ''' folio of the selected type; completion writes it into the field and moves to account entry.
    ''' </summary>
    Private Sub ctrFolio_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFolio.ButtonCustomClick
        'Verificando que el botón esté disponible
        If Not sender.ButtonCustom.Enabled Then Return

        'Bloqueando los controles
        Call Me.BloquearControles(True)

        'Cambiando el progreso en el control
        Call Me.ChangeProgresoControl(True, True)

        'Cambiando la notificación
        Call Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
        Me.Refresh()

        'Lanzando la búsqueda del siguiente folio
        Dim args As Clases.BackgroundWorker.Argumentos = Nothing

        Select Case True
            Case sender Is ctrFolio
                args = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
        End Select

        If args IsNot Nothing AndAlso (Not Me.ctrBackgroundWorker.IsBusy) Then
            Me.ctrBackgroundWorker.RunWorkerAsync(args)
        End If
    End Sub
#End Region

#Region "ctrControl_TextChanged_CharacterCasing_GotFocus"
    ''' <summary>
    ''' For text boxes, shows a counter of used against maximum characters, such as "12 de 200" for
    ''' 12 characters out of 200, and makes the counter visible; other control types leave it as it
    ''' is. The status bar layout is recalculated only when the visibility changes.
    ''' </summary>
    Private Sub ctrControl_CharacterCasing_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrRubro.GotFocus, ctrFecha.GotFocus, ctrNombreCuenta.GotFocus, ctrTipo.GotFocus, ctrFolio.GotFocus, ctrCuenta.GotFocus, ctrImporte.GotFocus, ctrConcepto.GotFocus
        If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + " de " + FormatNumber(sender.MaxLength, 0)

            'Validando si la barra se encuentra visible
            If (Not ctrStatusBarCaracteresDisponibles.Visible) Then
                'Cambiando el estado
                ctrStatusBarCaracteresDisponibles.Visible = True
                Call Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any of these fields losing focus hides the counter, again recalculating the layout only when
    ''' the visibility changes.
    ''' </summary>
    Private Sub ctrControl_CharacterCasing_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrRubro.LostFocus, ctrFecha.LostFocus, ctrNombreCuenta.LostFocus, ctrTipo.LostFocus, ctrFolio.LostFocus, ctrCuenta.LostFocus, ctrImporte.LostFocus, ctrConcepto.LostFocus
        'Validando si la barra se encuentra visible
        If (ctrStatusBarCaracteresDisponibles.Visible) Then
            'Cambiando el estado
            ctrStatusBarCaracteresDisponibles.Visible = False
            Call Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub
#End Region

#Region "ctr text FocusLeave TextChanged"
    ''' <summary>
    ''' Despite its name, runs on any text or value change of the fields and is also called directly
    ''' after stage changes and selections. Changes on disabled fields are ignored, which is how
    ''' programmatic rewrites avoid being counted as edits. Saving needs the detail stage, an
    ''' account with a code, a category when that field is visible, an amount above zero and a
    ''' non-blank concept; an amount of 0 or a concept of only spaces keeps the save button
    ''' disabled.
    ''' </summary>
    Private Sub ctrFolio_Cuenta_importe_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrRubro.TextChanged, ctrFecha.ValueChanged, ctrNombreCuenta.TextChanged, ctrFolio.TextChanged, ctrCuenta.TextChanged, ctrImporte.ValueChanged, ctrConcepto.TextChanged
        'Si el control está deshabilitado, no se continua con la validación
        If Not sender.Enabled Then Return

        'Marcarlo como está modificado
        Me.Modificado = True

        'Validando el maxlength
        If (TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then
            ' Keeps the character counter current while typing.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + " de " + FormatNumber(sender.MaxLength, 0)
        End If

        'Regresando la notificación a su estado natural
        Call Me.ChangeNotificación(Constantes.MensajeListo)

        'Verificando si los datos que se han ingresado son válidos
        Me.CanSave = Me.FormularioAcción = FormularioAcciónEnum.Mostrando
        Me.CanSave = Me.CanSave AndAlso ctrCuenta.RegistroSeleccionado IsNot Nothing AndAlso ctrCuenta.RegistroSeleccionado.Código <> Constantes.CadenaVacía
        If (ctrRubro.Visible) Then
            Me.CanSave = Me.CanSave AndAlso ctrRubro.RegistroSeleccionado IsNot Nothing AndAlso ctrRubro.RegistroSeleccionado.Código <> Constantes.CadenaVacía
        End If
        Me.CanSave = Me.CanSave AndAlso ctrImporte.Value > 0
        Me.CanSave = Me.CanSave AndAlso ctrConcepto.Text.Trim <> Constantes.CadenaVacía

        Me.ctrGuardar.Enabled = Me.CanSave
    End Sub
#End Region

#Region "ctrToolBar_btn_Click"
    ''' <summary>
    ''' Handles the save and cancel buttons and the toolbar cancel-document item; a hidden sender
    ''' does nothing.
    ''' </summary>
    Private Sub ctrToolItemSave_Click(ByVal sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrToolItemDelete.Click
        'Verificando que el botón esté disponible
        If sender.Visible Then
            Select Case True
                Case sender Is ctrGuardar
                    'Validando el saldo de la cuenta
                    If ctrTipo.SelectedItem.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo AndAlso Not Me.ValidarSaldo(CType(ctrCuenta.RegistroSeleccionado, JALRINIX.Database.Módulos.Bancos.Cuentas.Registro), ctrImporte.Value) Then
                        ctrImporte.Focus()
                        Return
                    End If

                    'Bloqueando los controles
                    Call Me.BloquearControles(True)

                    'Cambiando el progreso en el control
                    Call Me.ChangeProgresoControl(True, True)

                    'Cambiando la notificación
                    Call Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Me.Refresh()

                    ' The document is built from the fields on the UI thread, so DoWork only has
                    ' to call AddRecord. It is always saved with active status and an empty
                    ' beneficiary; CType of Nothing stays Nothing, so no category selection stores
                    ' no category.
                    objRegistro = New JALRINIX.Database.Módulos.Bancos.Documentos.Registro

                    With objRegistro
                        .Tipo = CType(ctrTipo.SelectedItem, JALRINIX.Database.Módulos.Bancos.Configuración.Movimientos.Registro)
                        .Folio = ctrFolio.Text
                        ctrCuenta.RegistroSeleccionado.CopyTo(.Cuenta)
                        .Fecha = ctrFecha.Value
                        .Estatus = Constantes.EstatusActivo
                        .Concepto = ctrConcepto.Text
                        .Beneficiario = Constantes.CadenaVacía
                        .Rubro = CType(ctrRubro.RegistroSeleccionado, JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro)
                        ' The amount is converted to Decimal for the record.
                        .Importe = CType(ctrImporte.Value, System.Decimal)
                    End With

                    Dim args As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}

                    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(args)

                Case sender Is ctrCancelar
                    ' Setting DialogResult on a modal window starts closing it, and FormClosing
                    ' turns that into a step back to the previous stage.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Case sender Is ctrToolItemDelete
                    ' After confirmation the viewed document is cancelled in the background with
                    ' the same locking as a save; completion returns to folio entry.
                    If Mensajes.ShowCancelarRegistro(Me, 0).Resultado = Windows.Forms.DialogResult.Yes Then
                        'Bloqueando los controles
                        Call Me.BloquearControles(True)

                        'Cambiando el progreso en el control
                        Call Me.ChangeProgresoControl(True, True)

                        'Cambiando la notificación
                        Call Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                        Me.Refresh()

                        Dim args As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}

                        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(args)
                    End If

            End Select

        End If

    End Sub
#End Region

#Region "ctrBackgroundWorker_DoWork"
    ''' <summary>
    ''' Runs on the worker thread with the operation chosen by the caller. Each case leaves its data
    ''' in the shared fields or in the argument's result slot; an exception is caught and stored in
    ''' the same argument, so RunWorkerCompleted receives it through e.Result and reports it.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim bk As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try
            'Determinando la operación a realizar
            Select Case bk.Operación
                ' Creates fresh configuration objects each time and loads the bank parameters
                ' before the movement types.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Configuración
                    objConfiguraciónBancos = New JALRINIX.Database.Módulos.Bancos.Configuración.Parámetros.Registro
                    objConfiguraciónMovimientos = New JALRINIX.Database.Módulos.Bancos.Configuración.Movimientos.Colección

                    Call objConfiguraciónBancos.FillRecord(Nothing)

                    Dim aut As String = Constantes.CadenaVacía

                    ' Checks each number from códigoMódulo up to 30 inclusive for a matching
                    ' special action and joins the matches: the first is prefixed with the IN
                    ' resource and later ones with PalabraInclusión, so rights for 3 and 7 give
                    ' the IN text, 3, PalabraInclusión, 7.
                    For i As Integer = códigoMódulo To 30
                        If AccionesEspeciales.Contains(My.Resources.ID_aspecto & CStr(i) & My.Resources.ID_aspecto_origen_registro) Then
                            If aut = Constantes.CadenaVacía Then
                                aut = My.Resources.IN & CStr(i)
                            Else
                                aut &= Constantes.PalabraInclusión & CStr(i)
                            End If
                        End If

                    Next

                    ' With no matching right, a fixed list made of the SI resource and repeated
                    ' ValorParámetroIncluir values is used instead, so the query always receives a
                    ' list.
                    If (aut = Constantes.CadenaVacía) Then
                        aut = My.Resources.SI & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir & Constantes.ValorParámetroIncluir
                    End If

                    ' Movement types are filtered by the module identifier and the list just
                    ' built, and ordered by the description column.
                    Dim cp As New Core.Database.Parámetros With {.Where = My.Resources.ID + CStr(códigoMódulo) + My.Resources.mod_autorizacion_definido + aut + Constantes.FinParametroWhere, .OrderBy = JALRINIX.Módulos.Constantes.ColDescripcion}
                    objConfiguraciónMovimientos.FillRecords(cp)

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Adicionando el registro
                    objRegistro.AddRecord()

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    'Cancelando el registro
                    objRegistro.CancelRecord()

                ' The typed folio is left-padded with zeros to the field's maximum length before
                ' searching, so with a maximum of 8, "45" becomes "00000045"; the search then
                ' filters by movement type, that folio and the working branch. An empty folio
                ' skips the query and assigns no result.
                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    'Validando la longitud
                    If (ctrFolio.Text.Length <> 0) Then
                        ctrFolio.Text = Microsoft.VisualBasic.Right(New String("0"c, ctrFolio.MaxLength) & ctrFolio.Text.Trim, ctrFolio.MaxLength)

                        bk.Resultado = New JALRINIX.Database.Módulos.Bancos.Documentos.Colección
                        ' The typed text passes through EscapeString before being concatenated
                        ' into the Where clause.
                        Dim cp As New Core.Database.Parámetros With {.Where = My.Resources.vf_tipo_movimiento & ctrTipo.SelectedItem.Código & My.Resources.vf_tipo_movimiento_fin & My.Resources.vf_no_movimiento_coincide & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrFolio.Text) & My.Resources.vf_no_movimiento_coincide_fin & My.Resources.vf_registro & JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & Constantes.FinParametroWhere}
                        bk.Resultado.FillRecords(cp)

                    End If

                ' Asks for the next folio of the selected movement type; an empty answer is
                ' handled on completion by starting at folio 1.
                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    'Buscar el siguiente folio
                    bk.Resultado = JALRINIX.Database.Módulos.Bancos.Documentos.Registro.GetSiguienteCódigo(CInt(ctrTipo.SelectedItem.Código), Constantes.CadenaVacía)

                ' The typed account text appears twice in the filter, both times escaped.
                Case Clases.BackgroundWorker.OperacionesEnum.GetCuenta
                    'Buscar la cuenta
                    bk.Resultado = New JALRINIX.Database.Módulos.Bancos.Cuentas.Colección
                    bk.Resultado.FillRecords(New Core.Database.Parámetros With {.Where = My.Resources.vf_no_movimiento_coincide & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCuenta.Text) & My.Resources.vf_no_movimiento_coincide_fin & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrCuenta.Text) & My.Resources.vf_no_movimiento_coincide_fin_formula, .OrderBy = My.Resources.OrderByNoMovimientoAbreviado})

                Case Clases.BackgroundWorker.OperacionesEnum.GetRubro
                    'Buscar el rubro
                    bk.Resultado = New JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Colección
                    bk.Resultado.FillRecords(New Core.Database.Parámetros With {.Where = My.Resources.BAN_FG_RUBRO_FOLIO_COINCIDENCIA & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrRubro.Text) & My.Resources.BAN_FG_RUBRO_FOLIO_COINCIDENCIA_FIN & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Me.ctrRubro.Text) & My.Resources.vf_no_movimiento_coincide_fin_formula, .OrderBy = My.Resources.OrderByCadena200})

            End Select

            ' Success is flagged only when the selected case finished without an exception.
            bk.OperaciónCorrecta = True
            e.Result = bk
        Catch ex As Exception
            bk.Excepción = ex
            bk.HasExcepción = True
            bk.OperaciónCorrecta = False
            e.Result = bk
        End Try
    End Sub
#End Region

#Region "ctrBackgroundWorker_RunWorkerCompleted"
    ''' <summary>
    ''' Runs on the UI thread once DoWork returns. On success it unlocks the window and applies the
    ''' result of the finished operation; on a caught error it unlocks, restores the cursor and
    ''' shows the message, leaving the stage unchanged.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim bk As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        ' Every successful operation clears the modified flag before its own handling.
        If bk.OperaciónCorrecta Then
            'Desbloqueando los controles
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)

            Select Case bk.Operación
                ' An empty list of authorized movement types ends the window right away; otherwise
                ' the types are bound to ctrTipo.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Cargando datos de la configuración
                    If (Me.objConfiguraciónMovimientos.Count = 0) Then
                        'Terminado
                        Call Me.ChangeNotificación(Constantes.MensajeListo)
                        Me.Cursor = Cursors.Default

                        'Cargando mensaje de sin autorizaciones
                        Call Mensajes.ShowSinMovimientosAutorizados(Me, 0)

                        'la acción realizada fue cancelada por el usuario
                        Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                        ' The close goes through because the stage is still Ninguna, which
                        ' FormClosing lets pass, and the worker is no longer busy once this
                        ' handler runs.
                        Me.Close()
                        Return
                    End If

                    ctrTipo.DisplayMember = Constantes.ColNombre
                    ctrTipo.ValueMember = Constantes.ColCódigo
                    ' Display and value members are set before the data source so the binding uses
                    ' the name as text and the code as value from the start.
                    ctrTipo.DataSource = objConfiguraciónMovimientos

                    ' The window only moves to type selection when the action it was opened for is
                    ' one the user's rights allow; AndAlso binds tighter than OrElse, so each
                    ' right is paired with its own action. Opened for editing without the edit
                    ' right, the window stays in the Ninguna stage with every field disabled.
                    If (Me.CanAddNew AndAlso DatabaseAcción = DatabaseAcciónEnum.Agregando OrElse
                        Me.CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Editando OrElse
                        Me.CanDelete AndAlso DatabaseAcción = DatabaseAcciónEnum.Eliminando) Then
                        Movimientos_DatabaseActionChanged()
                        'Estableciendo la acción principal sobre el formulario nuevamente
                        Me.FormularioAcción = FormularioAcciónEnum.Consultado

                        'Cambiando el estado del formulario
                        Call Me.EstadoDelFormulario()

                        Me.Modificado = False

                        'Dando el foco al siguiente control
                        ctrTipo.Focus()
                    End If

                    'Terminado
                    Call Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default
                    Return

                ' After a save, types with a non-zero Imprime value generate a report for the
                ' saved document, selected by the account's branch, the type code and the folio;
                ' then the window returns to folio entry for the next document.
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Imprimiendo el documento
                    If (ctrTipo.SelectedItem.Imprime <> 0) Then
                        'Cargando reporte de diseño
                        Call Me.ChangeNotificación(Constantes.MensajeGenerandoReporte)
                        Dim Sentencia As String
                        Dim cp As New Core.Database.Parámetros With {.Where = My.Resources.vf_registro & objRegistro.Cuenta.Sucursal.Código & My.Resources.vf_no_movimiento_coincide_tipo & CStr(objRegistro.Tipo.Código) & My.Resources.vf_no_movimiento_documento & objRegistro.Folio & Constantes.FinParametroWhere, .OrderBy = My.Resources.OrderByDetalleMovimiento}
                        Sentencia = JALRINIX.Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(cp)

                        ' Int keeps the integer part of Imprime, which is passed to IniciaReporte
                        ' together with the SQL text built above.
                        Call Módulos.Reportes.IniciaReporte(Int(ctrTipo.SelectedItem.Imprime), , Me, Sentencia)
                    End If

                    'Regresando a la captura del folio
                    Me.FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro

                    'Cambiando el estado del formulario
                    Call Me.EstadoDelFormulario()

                    'Terminado
                    Call Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default

                    'Dando el foco al siguiente control
                    ctrFolio.Focus()
                    Return

                ' After a cancellation the window also returns to folio entry, which clears the
                ' cancelled document.
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    'Regresando a la captura del folio
                    Me.FormularioAcción = FormularioAcciónEnum.ConsultandoRegistro

                    'Cambiando el estado del formulario
                    Call Me.EstadoDelFormulario()

                    'Terminado
                    Call Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default

                    'Dando el foco al siguiente control
                    ctrFolio.Focus()
                    Return

                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' An empty result means no folio exists yet for this type, so the first folio
                    ' is zeros ending in 1, such as "000001" for a six-character field. Either
                    ' branch then moves to account entry, which keeps the folio and disables it.
                    If (bk.Resultado.ToString.Length > 0) Then
                        'El folio no es el primero, así que existe ya un siguiente
                        ctrFolio.Text = bk.Resultado.ToString

                        'Dando el foco al siguiente control
                        ctrFolio.Focus()

                        'Pasar al siguiente registro
                        Me.FormularioAcción = FormularioAcciónEnum.Editando

                        'Cambiando el estado del formulario
                        Call Me.EstadoDelFormulario()

                        'Terminado
                        Call Me.ChangeNotificación(Constantes.MensajeListo)
                        Me.Cursor = Cursors.Default

                        ctrCuenta.Focus()
                    Else
                        'No existe ningún folio, se coloca el folio inicial
                        ctrFolio.Text = New String("0"c, ctrFolio.MaxLength - 1) & "1"

                        'Dando el foco al siguiente control
                        ctrFolio.Focus()

                        'Pasar al siguiente registro
                        Me.FormularioAcción = FormularioAcciónEnum.Editando

                        'Cambiando el estado del formulario
                        Call Me.EstadoDelFormulario()

                        'Terminado
                        Call Me.ChangeNotificación(Constantes.MensajeListo)
                        Me.Cursor = Cursors.Default

                        ctrCuenta.Focus()
                    End If

                ' The document is accepted only when exactly one row comes back and its folio
                ' equals the padded text DoWork wrote into the field; otherwise the folio is
                ' cleared for another try.
                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    'Valorando el registro
                    If (bk.Resultado IsNot Nothing AndAlso bk.Resultado.Count = 1 AndAlso bk.Resultado(0).Folio = ctrFolio.Text) Then
                        'obtiene el registro seleccionado
                        objRegistro = bk.Resultado(0)

                        'Si el registro esta disponible, continua con los procesos
                        Me.FormularioAcción = FormularioAcciónEnum.Consultando

                        'Cambiando el estado del formulario
                        Call Me.EstadoDelFormulario()

                        'Dando el foco a otro control
                        ctrCancelar.Focus()

                        Return
                    End If

                    'no hay datos encontrados
                    ctrFolio.Text = Constantes.CadenaVacía

                    'Terminado
                    ctrFolio.Focus()

                    Return

                ' Exactly one row whose code equals the typed text is applied straight away; any
                ' other result, such as several partial matches, is handed to the picker with code
                ' and name columns of widths 100 and 300 so the user chooses.
                Case Clases.BackgroundWorker.OperacionesEnum.GetCuenta
                    'Valorando el registro
                    If (ctrCuenta.Text.Length > 0) Then
                        If (bk.Resultado IsNot Nothing AndAlso bk.Resultado.Count = 1 AndAlso bk.Resultado(0).Código = ctrCuenta.Text) Then
                            'Cargando datos generales
                            ctrCuenta.RegistroSeleccionado = bk.Resultado(0)
                            Call ctrCuenta_Folio_Rubro_RegistroSeleccionado(ctrCuenta, ctrCuenta.RegistroSeleccionado)

                        Else
                            ctrCuenta.InvokeRegistroSeleccionado(bk.Resultado, New String() {Constantes.ColCódigo, Constantes.ColNombre}, New Integer() {100, 300})
                        End If
                    Else
                        ' With empty text, the result list, when present, goes straight to the
                        ' picker.
                        If (bk.Resultado IsNot Nothing) Then
                            ctrCuenta.InvokeRegistroSeleccionado(bk.Resultado, New String() {Constantes.ColCódigo, Constantes.ColNombre}, New Integer() {100, 300})
                        End If
                    End If

                ' Same handling as the account lookup, applied to the category picker.
                Case Clases.BackgroundWorker.OperacionesEnum.GetRubro
                    'Valorando el registro
                    If (ctrRubro.Text.Length > 0) Then
                        If (bk.Resultado IsNot Nothing AndAlso bk.Resultado.Count = 1 AndAlso bk.Resultado(0).Código = ctrRubro.Text) Then
                            'Cargando datos generales
                            ctrRubro.RegistroSeleccionado = bk.Resultado(0)
                            Call ctrCuenta_Folio_Rubro_RegistroSeleccionado(ctrRubro, ctrRubro.RegistroSeleccionado)

                        Else
                            ctrRubro.InvokeRegistroSeleccionado(bk.Resultado, New String() {Constantes.ColCódigo, Constantes.ColNombre}, New Integer() {100, 300})
                        End If
                    Else
                        If (bk.Resultado IsNot Nothing) Then
                            ctrRubro.InvokeRegistroSeleccionado(bk.Resultado, New String() {Constantes.ColCódigo, Constantes.ColNombre}, New Integer() {100, 300})
                        End If
                    End If
            End Select

        Else
            'Terminado
            If bk.HasExcepción Then
                ' Every error restores the controls and cursor and shows an error message.
                If TypeOf bk.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(Constantes.MensajeListo)
                    Call Me.ChangeProgresoControl(False, True)

                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    ' MySQL errors are passed with their own type to ShowErrorMessage; other
                    ' exceptions go to the general overload with the same arguments.
                    Mensajes.ShowErrorMessage(CType(bk.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "JALRINIX", True, Nothing, 0)
                Else
                    Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.ChangeProgresoControl(False, True)

                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(bk.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "JALRINIX", True, Nothing, 0)
                End If
            End If
        End If

        ' This operation closes the window after completion whether or not it succeeded, resetting
        ' DatabaseAcción first.
        If bk.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones Then
            'la acción realizada fue cancelada por el usuario
            Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If

    End Sub
#End Region

#End Region

End Class
End Namespace
