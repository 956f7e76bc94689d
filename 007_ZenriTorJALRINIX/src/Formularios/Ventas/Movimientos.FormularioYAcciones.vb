' Runs a capture form for movements as a state machine keyed on FormularioAcción. The user picks a
' movement type in ctbTipoMovimiento, makes a lookup in ctxCliente, then makes a second lookup in
' ctxClave whose name and RFC fill ctxConcepto, and only then can edit date and amount. The
' parameterless InicializarControles is where each state's enabled inputs, cleared fields and
' toolbar flags are set, so each transition assigns FormularioAcción first and then calls it. Load
' sets permissions and registry-backed settings, and Shown starts the background worker for the
' initial load. Enter, F6, lookup selections and close requests move the form one state forward or
' back.
#Region "Librerías"
Imports System.ServiceModel

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Imports ZenriTor.Core
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Aplicación.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.Formularios.Catálogos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Aplicación.Módulos
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos
Imports ZenriTor.JALRINIX.Database.Módulos.Base

Imports System.Web.UI.WebControls
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
#End Region

Namespace Formularios.Ventas
Partial Public Class Movimientos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Miembros"

    ''' <summary>
    ''' Cleared together with objRegistro in every reset state (Ninguno, Buscando, Seleccionando,
    ''' Seleccionado), so it never outlives the record it came from.
    ''' </summary>
    Private objAplicaciones As ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones.Colección
    ''' <summary>
    ''' Only ever reset to False here, when the user confirms leaving Modificando without saving.
    ''' </summary>
    Private bModificado As Boolean
    ''' <summary>
    ''' Read from the registry in Shown with True as the default when the key is absent.
    ''' </summary>
    Private bCargarAutomático As Boolean
    ''' <summary>
    ''' Holds the registry value read in Load, or Cadena.Vacía when no directory has been stored
    ''' yet.
    ''' </summary>
    Private strDirectorio As String
    ''' <summary>
    ''' True unless the special roles string contains Cadena.LlaveEspecialRolesEditDiscountVisible,
    ''' so the flag defaults to hiding.
    ''' </summary>
    Private bOcultarEditarDescuento As Boolean

#Region "Métodos"

    ''' <summary>
    ''' Runs before the form is first shown: it sets permissions, security settings for the toolbar
    ''' and the initial Ninguno state, then reads persisted settings.
    ''' </summary>
    Private Sub Movimientos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor

        ' AccionesEspeciales is filled before the permission flags, using the same ClaveAutorizada
        ' key.
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        'Inicialización del estado de los permisos para la forma
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' The logic is inverted: each flag is True when the user's action parameters do NOT
        ' contain the matching constant. For example, a parameter list containing ParámetroEditar
        ' makes CanEdit False.
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Controles a bloquear durante la ejecución del backgroundworker
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These panels are what BloquearControles(True) in Shown disables while the worker runs.
        ControlesABloquear.Add(ctrPanelHeader)

        'Ajustes de seguridad a la forma de captura
        ctrToolItemNew.OptionGroup = Cadena.Vacía
        ' Clearing OptionGroup and Checked makes New, Edit and Delete behave as independent
        ' buttons rather than a toggle group, so no action starts pre-selected.
        ctrToolItemEdit.OptionGroup = Cadena.Vacía
        ctrToolItemDelete.OptionGroup = Cadena.Vacía
        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False

        'Textos de las herramientas de eliminación y búsqueda.
        ctrToolItemDelete.Text = "CANCELAR"
        ' Delete is relabelled because in this form it cancels a movement; InicializarControles'
        ' Eliminando case enables it only for records not already cancelled.
        ctrToolItemSearch.Text = Cadena.DefaultSearchActionToolText

        ' Starts in Ninguno, the state in which InicializarControles disables every input and only
        ' Close stays enabled.
        Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Ninguno

        'Coloca el estado inicial de los controles de la forma
        InicializarControles()

        'Obtiene el último path donde se guardo el archivo de un render de reportes
        strDirectorio = CStr(Funciones.Registro.Windows.Leer(RegistroWindows.Path & Cadena.ApartadoRegistro & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Cadena.LlaveDirectorio, Cadena.Vacía))

        ' The roles string is read under a different key from AccionesEspeciales above,
        ' Cadena.LlaveEspecialRoles instead of ClaveAutorizada.
        Dim obERoles As String = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Cadena.LlaveEspecialRoles)
        bOcultarEditarDescuento = Not obERoles.Contains(Cadena.LlaveEspecialRolesEditDiscountVisible)

        ' Displays and repaints the form while the wait cursor is still set, before Shown starts
        ' the load.
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Locks the registered panels, shows progress and a loading notice, then hands the initial
    ''' load to the background worker.
    ''' </summary>
    Private Sub Movimientos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        ' CBool on the registry value; if the key is missing, the default True is returned and
        ' auto-load is on.
        bCargarAutomático = CBool(Funciones.Registro.Windows.Leer(RegistroWindows.Path & Cadena.ApartadoRegistro & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Cadena.LlaveCargarAuto, True))

        Dim argsParams As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' Starts the load only when the worker is idle; if it is already busy this request is
        ' dropped rather than queued.
        If Not ctrBackgroundWorker.IsBusy Then : ctrBackgroundWorker.RunWorkerAsync(argsParams)
        End If

    End Sub

    ''' <summary>
    ''' Enter is consumed here and replaced by explicit navigation along the capture sequence.
    ''' </summary>
    Private Sub Movimientos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        ' Handled = True stops the default Enter processing (such as the beep) before the form
        ' does its own navigation.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then : e.Handled = True

            Dim bProcesado As Boolean = True
            ' Select Case on True: the first Case whose expression evaluates to True runs, so only
            ' the branch for the active control applies.
            Select Case bProcesado
                ' Enter on the movement type confirms it and moves to Seleccionando; that state
                ' reads ctbTipoMovimiento.SelectedItem, so a type must be selected by then.
                Case ActiveControl Is ctbTipoMovimiento
                    FormularioAcción = CatalogForm.FormularioAcciónEnum.Seleccionando
                    InicializarControles()
                    ctxCliente.Focus()

                Case ActiveControl Is ctxCliente
                    Me.ProcessTabKey(True)

                Case ActiveControl Is ctxClave
                    Me.ProcessTabKey(True)

                Case ActiveControl Is ctxConcepto
                    Me.ProcessTabKey(True)

                Case ActiveControl Is ctdFecha
                    Me.ProcessTabKey(True)

                ' Enter on the amount sends focus back to the date instead of tabbing onward, so
                ' during Modificando focus cycles between the two editable fields.
                Case ActiveControl Is ctbImporte
                    ctdFecha.Focus()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' F6 opens the lookup of the active search box: the second custom button for ctxCliente and
    ''' the first custom button for ctxClave.
    ''' </summary>
    Private Sub Movimientos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F6

                'Para que no haga jamás el beep.
                e.Handled = True
                'Evita que lance el evento keypress
                e.SuppressKeyPress = True

                ' On any other control F6 is swallowed with no effect.
                If ActiveControl Is ctxCliente Then
                    ctxCliente.PerformButtonCustom2Click()
                ElseIf ActiveControl Is ctxClave Then
                    ctxClave.PerformButtonCustomClick()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Closing is treated as "go back one step": every state except Ninguno, Buscando and unlisted
    ''' ones cancels the close and rewinds instead. For example, from Seleccionado one close goes to
    ''' Seleccionando, a second to Buscando, and a third actually closes.
    ''' </summary>
    Private Sub Movimientos_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Durante el proceso de exportación se impide que se cierre el formulario
        If ctrBackgroundWorker.IsBusy Then : e.Cancel = True
        Else 'Se procede a salir del formulario.
            ' Each rewind first sets FormularioAcción and then calls InicializarControles, because
            ' that method chooses its layout from the current value.
            Select Case Me.FormularioAcción

                Case CatalogForm.FormularioAcciónEnum.Eliminando
                    FormularioAcción = CatalogForm.FormularioAcciónEnum.Seleccionando
                    InicializarControles()
                    ctxCliente.Focus()
                    e.Cancel = True

                Case CatalogForm.FormularioAcciónEnum.Seleccionando
                    ' When the owner is PuntoDeVenta.Documentos, closing from Seleccionando is not
                    ' cancelled, so the form exits instead of returning to the movement-type
                    ' choice.
                    If Not TypeOf Me.Owner Is PuntoDeVenta.Documentos Then
                        FormularioAcción = CatalogForm.FormularioAcciónEnum.Buscando
                        InicializarControles()
                        ctbTipoMovimiento.Focus()
                        e.Cancel = True
                    End If

                Case CatalogForm.FormularioAcciónEnum.Seleccionado
                    FormularioAcción = CatalogForm.FormularioAcciónEnum.Seleccionando
                    InicializarControles()
                    ctxCliente.Focus()
                    e.Cancel = True
                ' Both answers cancel the close: Yes discards the edit and rewinds to Seleccionado
                ' with focus on ctxClave, and No keeps the user in Modificando with the data
                ' intact.
                Case CatalogForm.FormularioAcciónEnum.Modificando
                    'Como aquí NO no se brinca ninguna ventana. vamos a reusar esta actividad
                    'para preguntar si se desea salir, sin captura el Folio.
                    If Mensajes.ShowNotSaveMessage(Me, Mensajes.MessageNotSaveAutoFolio, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado = DialogResult.Yes Then
                        ' Discards the pending-change flag before the rewind, so the abandoned
                        ' edit is not treated as modified afterwards.
                        bModificado = False

                        FormularioAcción = CatalogForm.FormularioAcciónEnum.Seleccionado
                        InicializarControles()

                        ctxClave.Focus()

                        e.Cancel = True
                    Else : e.Cancel = True
                    End If

                Case CatalogForm.FormularioAcciónEnum.Ninguno
                    'Acción me permite salir del formulario
                Case CatalogForm.FormularioAcciónEnum.Buscando
                    'Acción me permite salir del formulario
                Case Else
                    'Debe permitir salir     
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Every reset state clears objRegistro and objAplicaciones and the captured values, setting
    ''' the date to Now and the amount to 0. They differ only in which single input is enabled: none
    ''' for Ninguno, the type for Buscando, ctxCliente for Seleccionando, ctxClave for Seleccionado.
    ''' Modificando keeps the data and enables date and amount, while Eliminando shows objRegistro
    ''' read-only.
    ''' </summary>
    Private Sub InicializarControles()
        Select Case Me.FormularioAcción
            Case CatalogForm.FormularioAcciónEnum.Ninguno
                'Coloca el estado de los botones comunes
                Me.InicializarControles(False, True, False, False, False, False, False)

                'Borra las referencias
                objRegistro = Nothing
                ' Only Close stays enabled in this state (the seven-flag overload with False,
                ' True, False…).
                objAplicaciones = Nothing

                'Coloca el estado inical para los controles de entrada de datos.
                ctbTipoMovimiento.Enabled = False

                ctxCliente.Enabled = False
                ctxClave.Enabled = False
                ctxConcepto.Enabled = False

                ctdFecha.Enabled = False
                ctbImporte.Enabled = False

                'Borra a nivel de interfaz los datos.
                ctxCliente.Text = Cadena.Vacía
                ctxCliente.RegistroSeleccionado = Nothing
                ctxClave.Text = Cadena.Vacía
                ctxClave.RegistroSeleccionado = Nothing

                ctxConcepto.Text = Cadena.Vacía

                ctdFecha.Value = Now
                ctbImporte.Value = 0.0

                'Oculta el estatus.
                bltEstatus.StopFlash()
                bltEstatus.Visible = False

                'Deshabilita herramientas específicas.
                ctrToolItemDelete.Enabled = False
                ctrToolItemSearch.Enabled = False

                Modificado = False
            Case CatalogForm.FormularioAcciónEnum.Buscando
                'Coloca el estado de los botones comunes
                Me.InicializarControles(False, True, False, False, False, False, False)

                objRegistro = Nothing
                objAplicaciones = Nothing

                'Coloca el estado inical para los controles de entrada de datos.
                ctbTipoMovimiento.Enabled = True

                ctxCliente.Enabled = False
                ctxClave.Enabled = False
                ctxConcepto.Enabled = False

                ctdFecha.Enabled = False
                ctbImporte.Enabled = False

                'Borra a nivel de interfaz los datos.
                ctxCliente.Text = Cadena.Vacía
                ctxCliente.RegistroSeleccionado = Nothing
                ctxClave.Text = Cadena.Vacía
                ctxClave.RegistroSeleccionado = Nothing
                ctxConcepto.Text = Cadena.Vacía

                ctdFecha.Value = Now
                ctbImporte.Value = 0.0

                'Oculta el estatus.
                bltEstatus.StopFlash()
                bltEstatus.Visible = False

                'Deshabilita herramientas específicas.
                ctrToolItemDelete.Enabled = False
                ctrToolItemSearch.Enabled = False

                ' Reassigning the state already in effect changes nothing; the branch just ends
                ' with the same value it started from.
                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Buscando

                Modificado = False
            Case CatalogForm.FormularioAcciónEnum.Seleccionando
                'Coloca el estado de los botones comunes
                Me.InicializarControles(False, True, False, False, False, False, False)

                'Borra las referencias
                objRegistro = Nothing
                objAplicaciones = Nothing

                'Coloca el estado inical para los controles de entrada de datos.
                ctbTipoMovimiento.Enabled = False

                ctxCliente.Enabled = True
                ctxClave.Enabled = False
                ctxConcepto.Enabled = False
                ctdFecha.Enabled = False

                ctbImporte.Enabled = False

                ' Precondition: ctbTipoMovimiento must have a selected
                ' Configuración.Movimientos.Registro, or .Tipo fails on Nothing. The amount
                ' becomes read-only for DescontarDelSaldo types, and this flag carries over into
                ' Modificando, which enables the amount but does not reset it.
                ctbImporte.IsInputReadOnly = CType(ctbTipoMovimiento.SelectedItem, ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Movimientos.Registro).Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo

                'Borra a nivel de interfaz los datos.
                ctxCliente.Text = Cadena.Vacía
                ctxCliente.RegistroSeleccionado = Nothing

                ctxClave.Text = Cadena.Vacía
                ctxClave.RegistroSeleccionado = Nothing
                ctxConcepto.Text = Cadena.Vacía

                ctdFecha.Value = Now
                ctbImporte.Value = 0.0

                'Oculta el estatus.
                bltEstatus.StopFlash()
                bltEstatus.Visible = False

                'Deshabilita herramientas específicas.
                ctrToolItemDelete.Enabled = False
                ctrToolItemSearch.Enabled = False

                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Seleccionando

                ' Although ctxCliente is passed here, the Seleccionado and Modificando branches
                ' pass it too, whichever control is actually enabled.
                ControlInicializando_EnterEventHandler(ctxCliente, EventArgs.Empty)

                Modificado = False
            ' Unlike the earlier states, ctxCliente's text and RegistroSeleccionado are kept here,
            ' so the first lookup survives while ctxClave is cleared for the second.
            Case CatalogForm.FormularioAcciónEnum.Seleccionado
                'Coloca el estado de los botones comunes
                Me.InicializarControles(False, True, False, False, False, False, False)

                objRegistro = Nothing
                objAplicaciones = Nothing

                'Coloca el estado inical para los controles de entrada de datos.
                ctbTipoMovimiento.Enabled = False

                ctxCliente.Enabled = False
                ctxClave.Enabled = True
                ctxConcepto.Enabled = False
                ctdFecha.Enabled = False
                ctbImporte.Enabled = False

                'Borra a nivel de interfaz los datos.
                ctxClave.Text = Cadena.Vacía
                ctxClave.RegistroSeleccionado = Nothing

                ctxConcepto.Text = Cadena.Vacía

                ctdFecha.Value = Now
                ctbImporte.Value = 0.0

                'Oculta el estatus.
                bltEstatus.StopFlash()
                bltEstatus.Visible = False

                'Deshabilita herramientas específicas.
                ctrToolItemDelete.Enabled = False
                ctrToolItemSearch.Enabled = False

                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Seleccionado

                ControlInicializando_EnterEventHandler(ctxCliente, EventArgs.Empty)

                Modificado = False
            ' No fields are cleared and objRegistro is not reset, so the values chosen in the two
            ' lookups stay on screen for editing.
            Case CatalogForm.FormularioAcciónEnum.Modificando
                'Coloca el estado de los botones comunes
                Me.InicializarControles(False, True, False, False, False, False, False)

                'Coloca el estado inical para los controles de entrada de datos.
                ctbTipoMovimiento.Enabled = False

                ctxCliente.Enabled = False
                ctxClave.Enabled = False
                ctxConcepto.Enabled = False
                ctdFecha.Enabled = True
                ' Date typing is blocked when the owner is PuntoDeVenta.Documentos. Disabling the
                ' MonthCalendar on the next line removes the dropdown calendar in every case, so
                ' otherwise the date can only be typed.
                ctdFecha.IsInputReadOnly = TypeOf Me.Owner Is PuntoDeVenta.Documentos
                ctdFecha.MonthCalendar.Enabled = False
                ctbImporte.Enabled = True

                Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificando

                ControlInicializando_EnterEventHandler(ctxCliente, EventArgs.Empty)

                Modificado = False
            ' Requires objRegistro to be loaded beforehand; the With block reads its Folio,
            ' Cliente, Fecha, Total, Estatus and Renglones without a null check.
            Case CatalogForm.FormularioAcciónEnum.Eliminando
                'Coloca el estado de los botones comunes
                Me.InicializarControles(False, True, False, False, CanDelete, False, False)

                'Coloca el estado inical para los controles de entrada de datos.
                ctxCliente.Enabled = False

                'Mueve los datos del objeto a la interfaz.
                With objRegistro
                    ctxCliente.Text = .Folio

                    ctxClave.Text = .Cliente.Código
                    ctxClave.RegistroSeleccionado = .Cliente

                    ' Concept shows the fiscal name followed by the RFC between
                    ' Cadena.AbreParéntesis and Cadena.CierraParéntesis, the same format the
                    ' ctxClave selection builds from Nombre.
                    ctxConcepto.Text = .Cliente.NombreFiscal & Cadena.AbreParéntesis & .Cliente.RFC & Cadena.CierraParéntesis

                    ctdFecha.Value = .Fecha
                    ctbImporte.Value = CType(.Total, Double)

                    Dim strTexto As String = Cadena.Vacía
                    ' Any status other than active or cancelled leaves strTexto empty, but the
                    ' label is still made visible and flashing below.
                    Select Case .Estatus
                        Case Constantes.EstatusActivo
                            strTexto = Cadena.Etiqueta_Activo
                        Case Constantes.EstatusCancelado
                            strTexto = Cadena.Etiqueta_Cancelado
                    End Select

                    bltEstatus.Text = strTexto
                    bltEstatus.Visible = True
                    bltEstatus.StartFlash(-1)

                    'Habilitar o inhabilitar el botón eliminar
                    ctrToolItemDelete.Enabled = CanDelete AndAlso .Estatus <> Constantes.EstatusCancelado

                    'Habilitar si sólo se tiene un renglón
                    ctrToolItemSearch.Enabled = .Renglones.Count = 1

                End With

                Modificado = False

        End Select

    End Sub

    Private Sub Movimientos_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub Movimientos_ToolBarItemActionChange(strAcción As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Every flag defaults to True. Save and Close drive both the toolbar item and its matching
    ''' button, while New, Edit, Delete, Search and Print are enabled only if the item is also
    ''' Visible. A hidden tool therefore stays disabled whatever flag is passed.
    ''' </summary>
    Private Sub InicializarControles(Optional bGuardar As Boolean = True, Optional bCerrar As Boolean = True, Optional bNuevo As Boolean = True, Optional bEditar As Boolean = True, Optional bEliminar As Boolean = True, Optional bBuscar As Boolean = True, Optional bImprimir As Boolean = True)
        ctrToolItemSave.Enabled = bGuardar
        ctrButtonSave.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = bCerrar
        ctrButtonClose.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = ctrToolItemNew.Visible AndAlso bNuevo
        ctrToolItemEdit.Enabled = ctrToolItemEdit.Visible AndAlso bEditar
        ctrToolItemDelete.Enabled = ctrToolItemDelete.Visible AndAlso bEliminar
        ctrToolItemSearch.Enabled = ctrToolItemSearch.Visible AndAlso bBuscar
        ctrToolItemPrint.Enabled = ctrToolItemPrint.Visible AndAlso bImprimir
    End Sub

    ''' <summary>
    ''' Only updates the notification bar to the waiting-for-selection message; sender is ignored.
    ''' </summary>
    Private Sub ControlInicializando_MouseEnterEventHandler(sender As Object)

        ChangeNotificación(Constantes.MensajeEsperandoSelección)

    End Sub

    ''' <summary>
    ''' Runs after a lookup returns a record. sender is typed As Object, so MantenimientoDeEntrada,
    ''' RegistroSeleccionado and Código are resolved by late binding at runtime. A valid pick in
    ''' ctxCliente advances to Seleccionado and a valid pick in ctxClave to Modificando; an empty or
    ''' code-less result clears the box and asks for a new search.
    ''' </summary>
    Private Sub ControlInicializando_SelectedItemEventHandler(sender As Object, objSeleccionado As Object)

        Select Case True
            Case sender Is ctxCliente
                ' Returning here skips the final reset, so MantenimientoDeEntrada stays False and
                ' the next selection on this control is ignored too, until something else sets it
                ' back.
                If Not sender.MantenimientoDeEntrada Then Exit Sub

                ' A selection counts as valid only if it is non-Nothing and its Código is not
                ' Cadena.Vacía.
                If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Código <> Cadena.Vacía Then

                    ' The box is disabled and its text rewritten only when the shown text differs
                    ' from the selected code; RegistroSeleccionado is then replaced with the
                    ' object the event delivered.
                    If ctxCliente.Text <> ctxCliente.RegistroSeleccionado.Código Then
                        ctxCliente.Enabled = False
                        ctxCliente.Text = ctxCliente.RegistroSeleccionado.Código
                        ctxCliente.RegistroSeleccionado = objSeleccionado
                    End If

                    ' Assigning the state before InicializarControles matters because that
                    ' method's Seleccionado branch keeps ctxCliente's data and clears only the
                    ' ctxClave side.
                    FormularioAcción = CatalogForm.FormularioAcciónEnum.Seleccionado
                    InicializarControles()
                    ctxClave.Focus()
                Else                    'Algo salió mal y entonces mostraba un acreedor nulo... ¡Error!
                    ctxCliente.Text = Cadena.Vacía
                    ctxCliente.Focus()
                    ChangeNotificación(Mensajes.MessageEnterSearchClient)
                    Cursor = Cursors.Default
                End If
            Case sender Is ctxClave
                If Not sender.MantenimientoDeEntrada Then Exit Sub

                If sender.RegistroSeleccionado IsNot Nothing AndAlso sender.RegistroSeleccionado.Código <> Cadena.Vacía Then

                    If ctxClave.Text <> ctxClave.RegistroSeleccionado.Código Then
                        ctxClave.Enabled = False
                        ctxClave.Text = ctxClave.RegistroSeleccionado.Código
                        ctxClave.RegistroSeleccionado = objSeleccionado
                    End If

                    ' Concept is built from the record's Nombre and RFC, the same format that the
                    ' Eliminando layout uses from the record's customer.
                    ctxConcepto.Text = ctxClave.RegistroSeleccionado.Nombre &
                        Cadena.AbreParéntesis &
                        ctxClave.RegistroSeleccionado.RFC &
                            Cadena.CierraParéntesis

                    ' Modificando keeps every field just filled and enables date and amount, so
                    ' focus goes to the date next.
                    FormularioAcción = CatalogForm.FormularioAcciónEnum.Modificando

                    InicializarControles()

                    ctdFecha.Focus()
                Else                    'Algo salió mal y entonces mostraba un acreedor nulo... ¡Error!
                    ctxClave.Text = Cadena.Vacía

                    ctxConcepto.Text = Cadena.Vacía

                    ctxClave.Focus()
                    ChangeNotificación(Mensajes.MessageEnterSearchClient)
                    Cursor = Cursors.Default
                End If

        End Select

        'Para propósitos de control de mantenimiento en tablas auxiliares
        sender.MantenimientoDeEntrada = True
        ControlInicializando_EnterEventHandler(sender, EventArgs.Empty)

    End Sub

#End Region

#End Region

End Class
End Namespace
