' Shows and edits one cooperative parameters record: two classification fields and four
' print-configuration texts, one per print tab (shipments, receipts, balance and cut). On Load the
' form applies the user's permissions, reads an auxiliary folio from the Windows registry and
' clears the fields; Shown then starts a background load whose completion fills the fields
' (Frisked) and may switch to Editing. Saving copies the field texts into objRegistro on the UI
' thread before the worker calls UpdateRecord, and a successful save closes the form with
' DialogResult Yes. The print-sample button builds fixed dummy documents and prints them
' synchronously with the selected tab's configuration and the auxiliary folio. FormularioAcción,
' Modificado, objRegistro and ctrFolioAuxiliar are the state shared by these handlers.
#Region " Librerías "
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal
Imports ZenriTor.JALRINIX.Database.Módulos.Cooperativas.Configuración.Parámetros
Imports ZenriTor.Core.Forms.Templates.CatalogForm
#End Region

Namespace Formularios.Cooperativas.Configuración
Public Class Parámetros
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Auxiliary folio read from the registry in Load. It goes to every sample print call, and
    ''' printing stays disabled while its trimmed value equals Constantes.Ninguno.
    ''' </summary>
    Private ctrFolioAuxiliar As String = Constantes.Ninguno
    ''' <summary>
    ''' Font colour taken from the style of the print-sample button. It is typed Object so that
    ''' Nothing can mean the style defines no such colour, and in that case the tab icons keep their
    ''' original colours.
    ''' </summary>
    Private ColorFuente As Object = Nothing

#Region " Constructores "
    ''' <summary>
    ''' Builds the designer controls, then gives the four print tabs the same label icon, shrunk to
    ''' 12x12 and tinted to match the theme.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Me.InicializaControles()

        ' Each tab gets its own resized copy of the resource image, so recolouring one tab's icon
        ' below leaves the other tabs' icons unchanged.
        ctrTabItemEnvíos.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Etiqueta_16x16, 12, 12)
        ctrTabItemRecepciones.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Etiqueta_16x16, 12, 12)
        ctrTabItemSaldo.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Etiqueta_16x16, 12, 12)
        ctrTabItemCorte.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Etiqueta_16x16, 12, 12)

        ' Looks up the font-colour attribute in the style that the style provider assigns to
        ' ctrImprimirMuestra.
        ColorFuente = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrImprimirMuestra), Constantes.AtributoColorFuente)

        ' The icons are recoloured only when the style supplies a colour. The CType to Color
        ' relies on the attribute holding a Color value.
        If Not ColorFuente Is Nothing Then
            Me.ctrTabItemEnvíos.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrTabItemEnvíos.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorFuente, Color), True)
            Me.ctrTabItemRecepciones.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrTabItemRecepciones.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorFuente, Color), True)
            Me.ctrTabItemSaldo.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrTabItemSaldo.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorFuente, Color), True)
            Me.ctrTabItemCorte.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrTabItemCorte.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorFuente, Color), True)
        End If

    End Sub
#End Region

#Region " Propiedades "
    ''' <summary>
    ''' The parameters record. The worker replaces it with a new instance on every load, and the
    ''' save path writes the field texts into it before the worker persists it, so it must not be
    ''' Nothing when Guardar is clicked.
    ''' </summary>
    Public WithEvents objRegistro As Registro
#End Region

#Region " Eventos "

    ''' <summary>
    ''' Sets permissions and the initial empty state before the form appears. The data itself is
    ''' loaded later, from Shown, so the window paints first.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        'Esta petición de puntero solo funciona en esta subrutina...
        Me.Cursor = Cursors.WaitCursor

        ' Each Can* flag is the negation of a Contains test, so an action code that appears in the
        ' user's list for this form's authorization key turns the matching button off. For
        ' example, if the list contains ParámetroEditar, CanEdit is False, the form never reaches
        ' Editing and saving is never enabled.
        Me.AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        'Verificamos si se activa el boton de agregar...
        Me.CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        'Verificamos si se activa el boton de editar...
        Me.CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        'Verificamos si se activa el boton de eliminar...
        Me.CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Agregamos los controles a bloquear...
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Reads the "FolioAuxiliar" value under the application's registry path combined with the
        ' two directory constants, and falls back to Constantes.Ninguno when the value is absent.
        Me.ctrFolioAuxiliar = CType(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & Constantes.DirectorioRegEdit & EstructuraGlobal.DirectorioRegEdit, "FolioAuxiliar", Constantes.Ninguno), String)

        ' Browsing disables and clears every field, which avoids showing stale text while the
        ' worker loads.
        Me.FormularioAcción = FormularioAcciónEnum.Browsing

        Me.ControlesAcción()

        'Mostramos la forma...
        Me.Show()
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Locks the work area and the buttons bar (registered in Load), shows progress and starts the
    ''' asynchronous load. The controls stay locked until IBW_RunWorkerCompleted unlocks them.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Me.BloquearControles(True)
        'Mostramos el progreso...
        Me.ChangeProgresoControl(True, True)
        'Cambiamos la notificación...
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        Dim Argumentos As New BackgroundWorker.Argumentos()
        Argumentos.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación

        ' The IsBusy guard prevents a second RunWorkerAsync call, which would throw while a run is
        ' active.
        If Not Me.ctrBackgroundWorker.IsBusy Then
            Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos) 'Iniciamos la operación asincrona de carga de información...
        End If

    End Sub
    ''' <summary>
    ''' Handles Enter so that it moves between the two classification fields instead of reaching
    ''' other controls.
    ''' </summary>
    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Select Case over the constant True runs only the first Case whose Is comparison is true.
        ' Enter in ClasificaciónEnvíos tabs forward, Enter in ClasificaciónRecepciones returns to
        ' ClasificaciónEnvíos, and Enter in any configuration box is passed through to that box.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Enter is swallowed by default, so it does nothing on any control that no Case lists.
            e.Handled = True

            Dim Proceso As Boolean = True

            Select Case Proceso

                Case ctrClasificaciónEnvíos Is Me.ActiveControl : Me.ProcessTabKey(True)
                Case ctrClasificaciónRecepciones Is Me.ActiveControl : Me.ctrClasificaciónEnvíos.Focus()

                Case ctrConfiguraciónEnvíos Is Me.ActiveControl : e.Handled = False
                Case ctrConfiguraciónRecepciones Is Me.ActiveControl : e.Handled = False
                Case ctrConfiguraciónSaldo Is Me.ActiveControl : e.Handled = False
                Case ctrConfiguraciónCorte Is Me.ActiveControl : e.Handled = False

            End Select

        End If

    End Sub
    ''' <summary>
    ''' Blocks closing in two cases: while a load or save is still running, and when the fields are
    ''' modified and the user does not answer Yes to the unsaved-changes prompt.
    ''' </summary>
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'Detección de operaciones asincronas...
        If Me.ctrBackgroundWorker.IsBusy Then
            ' Closing mid-operation would let RunWorkerCompleted touch a disposed form, so the
            ' close is refused until the worker finishes.
            e.Cancel = True
            Exit Sub
        End If

        If Me.Modificado Then
            If Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeSalirNoGuardado).Resultado <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' F2 and F3 jump to the general and print tabs. Returning True marks the key as consumed so no
    ''' child control receives it, and every other key goes to the base implementation.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        Dim BooleanReturn As Boolean

        Select Case keyData
            Case Keys.F2 : ctrTabControl.SelectedTab = ctrTabItemGenerales : BooleanReturn = True
            Case Keys.F3 : ctrTabControl.SelectedTab = ctrTabItemImpresiones : BooleanReturn = True
            Case Else : BooleanReturn = MyBase.ProcessCmdKey(msg, keyData)
        End Select

        Return BooleanReturn

    End Function
    Private Sub Me_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub
    Private Sub Me_ToolBarItemActionChange(ByVal Acción As String) Handles Me.ToolBarItemActionChange

    End Sub
#End Region

#Region " Métodos "
    ''' <summary>
    ''' Puts the buttons and fields into the state for the current FormularioAcción. Frisked must
    ''' run before Editing, because Editing only enables the fields and relies on the texts that
    ''' Frisked copied from objRegistro.
    ''' </summary>
    Private Sub ControlesAcción()

        Select Case Me.FormularioAcción
            ' Browsing: Close is the only active button, and the fields are disabled and reset to
            ' Constantes.Ninguno.
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Browsing 'Si solo se va a visualizar...
                'Botones...
                VerificarBotonesDeEdición(False, True, False, False, False, False, False)
                'Controles...
                ctrClasificaciónEnvíos.Enabled = False
                ctrClasificaciónRecepciones.Enabled = False
                ctrConfiguraciónEnvíos.Enabled = False
                ctrConfiguraciónRecepciones.Enabled = False
                ctrConfiguraciónSaldo.Enabled = False
                ctrConfiguraciónCorte.Enabled = False
                'Valores predeterminados...
                ctrClasificaciónEnvíos.Text = Constantes.Ninguno
                ctrClasificaciónRecepciones.Text = Constantes.Ninguno
                ctrConfiguraciónEnvíos.Text = Constantes.Ninguno
                ctrConfiguraciónRecepciones.Text = Constantes.Ninguno
                ctrConfiguraciónSaldo.Text = Constantes.Ninguno
                ctrConfiguraciónCorte.Text = Constantes.Ninguno

                ' In this state the fields are disabled, so Me_TextChanged_Modificado returns at
                ' its first line and this call changes nothing.
                Me.Me_TextChanged_Modificado(Me.ctrClasificaciónEnvíos, EventArgs.Empty)

                ' Setting the texts above does not raise a modification because the fields are
                ' disabled, and the flag is cleared explicitly anyway.
                Me.Modificado = False
            ' Editing: Save follows CanEdit and the fields are enabled. Their texts are left as
            ' Frisked set them.
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Editing 'Si es edición...
                'Botones...
                VerificarBotonesDeEdición(Me.CanEdit, True, False, False, False, False, False)
                'Controles...
                ctrClasificaciónEnvíos.Enabled = True
                ctrClasificaciónRecepciones.Enabled = True
                ctrConfiguraciónEnvíos.Enabled = True
                ctrConfiguraciónRecepciones.Enabled = True
                ctrConfiguraciónSaldo.Enabled = True
                ctrConfiguraciónCorte.Enabled = True

                ' The fields are enabled now, so this call recomputes CanPrint and CanSave for the
                ' loaded values, but it also sets Modificado to True.
                Me.Me_TextChanged_Modificado(Me.ctrClasificaciónEnvíos, EventArgs.Empty)

                ' Clears the flag that the call above just set, so that opening for edit alone
                ' does not trigger the unsaved-changes prompt.
                Me.Modificado = False
            ' Frisked: copies the loaded record into the still-disabled fields. It needs
            ' objRegistro already filled by the worker.
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Frisked 'Si termino de formar el formulario con sus datos...
                'Botones...
                Me.VerificarBotonesDeEdición(False, True, False, False, False, False, False)
                'Controles...
                ctrClasificaciónEnvíos.Enabled = False
                ctrClasificaciónRecepciones.Enabled = False
                ctrConfiguraciónEnvíos.Enabled = False
                ctrConfiguraciónRecepciones.Enabled = False
                ctrConfiguraciónSaldo.Enabled = False
                ctrConfiguraciónCorte.Enabled = False
                'Despliega la información en los controles del formulario...
                With objRegistro

                    ctrClasificaciónEnvíos.Text = .ClasificaciónEnvíos
                    ctrClasificaciónRecepciones.Text = .ClasificaciónRecepciones
                    ctrConfiguraciónEnvíos.Text = .ConfiguraciónEnvíos
                    ctrConfiguraciónRecepciones.Text = .ConfiguraciónRecepciones
                    ctrConfiguraciónSaldo.Text = .ConfiguraciónSaldo
                    ctrConfiguraciónCorte.Text = .ConfiguraciónCorte

                End With

                ' The fields are still disabled here, so this call exits immediately and printing
                ' and saving keep their earlier state.
                Me.Me_TextChanged_Modificado(Me.ctrClasificaciónEnvíos, EventArgs.Empty)

                Me.Modificado = False
        End Select

    End Sub
    ''' <summary>
    ''' Every argument defaults to True, so callers list only the buttons they need. Save and Close
    ''' are mirrored onto the work-area buttons ctrGuardar and ctrCancelar.
    ''' </summary>
    Private Sub VerificarBotonesDeEdición(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)

        ctrToolItemSave.Enabled = Guardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ' A hidden toolbar item is always disabled, whatever argument is passed. For example,
        ' Nuevo=True with ctrToolItemNew invisible still gives Enabled=False.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)

    End Sub

    ''' <summary>
    ''' Shared by the outer tab control and the inner print tab control. It focuses the field that
    ''' belongs to the newly shown page, but only when that field is enabled, so in Browsing and
    ''' Frisked focus stays where it is.
    ''' </summary>
    Private Sub ctrTabControl_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged, ctrTabControlImpresiones.SelectedTabChanged

        Select Case True
            Case e.NewTab Is ctrTabItemGenerales
                If Me.ctrClasificaciónEnvíos.Enabled Then Me.ctrClasificaciónEnvíos.Focus()
            ' When the outer print page is selected, focus goes to the configuration box of
            ' whichever inner tab is already selected. This is needed because the inner control
            ' raises no tab-change event in that case.
            Case e.NewTab Is ctrTabItemImpresiones
                If Me.ctrTabControlImpresiones.Enabled Then Me.ctrTabControlImpresiones.Focus()

                Select Case True
                    Case Me.ctrTabControlImpresiones.SelectedTab Is Me.ctrTabItemEnvíos
                        If Me.ctrConfiguraciónEnvíos.Enabled Then
                            Me.ctrConfiguraciónEnvíos.Focus()
                        End If
                    Case Me.ctrTabControlImpresiones.SelectedTab Is Me.ctrTabItemRecepciones
                        If Me.ctrConfiguraciónRecepciones.Enabled Then
                            Me.ctrConfiguraciónRecepciones.Focus()
                        End If
                    Case Me.ctrTabControlImpresiones.SelectedTab Is Me.ctrTabItemSaldo
                        If Me.ctrConfiguraciónSaldo.Enabled Then
                            Me.ctrConfiguraciónSaldo.Focus()
                        End If
                    Case Me.ctrTabControlImpresiones.SelectedTab Is Me.ctrTabItemCorte
                        If Me.ctrConfiguraciónCorte.Enabled Then
                            Me.ctrConfiguraciónCorte.Focus()
                        End If

                End Select

            ' These Cases handle events raised by the inner print tab control when the user
            ' switches between the four print tabs.
            Case e.NewTab Is ctrTabItemEnvíos : If Me.ctrConfiguraciónEnvíos.Enabled Then Me.ctrConfiguraciónEnvíos.Focus()
            Case e.NewTab Is ctrTabItemRecepciones : If Me.ctrConfiguraciónRecepciones.Enabled Then Me.ctrConfiguraciónRecepciones.Focus()
            Case e.NewTab Is ctrTabItemSaldo : If Me.ctrConfiguraciónSaldo.Enabled Then Me.ctrConfiguraciónSaldo.Focus()
            Case e.NewTab Is ctrTabItemCorte : If Me.ctrConfiguraciónCorte.Enabled Then Me.ctrConfiguraciónCorte.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Shows a "length, separator, maximum" counter for the focused text box. For example, 12
    ''' characters in a box whose MaxLength is 50 show as "12", then the separator constant, then
    ''' "50". The panel's visibility and the status bar layout change only when the panel is hidden.
    ''' </summary>
    Private Sub Me_StateCommonTextBox_GotFocus(sender As Object, e As EventArgs) Handles ctrClasificaciónEnvíos.GotFocus, ctrClasificaciónRecepciones.GotFocus, ctrConfiguraciónEnvíos.GotFocus, ctrConfiguraciónRecepciones.GotFocus, ctrConfiguraciónSaldo.GotFocus, ctrConfiguraciónCorte.GotFocus

        ' sender is Object, so Text and MaxLength are resolved by late binding. The type test
        ' keeps those calls limited to the two text box types that have them.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX Or TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then

            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.CaracterSeparatorLenght & FormatNumber(sender.MaxLength, 0)

            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If

        End If

        ' For the four configuration boxes, the caret goes to the start with nothing selected, so
        ' that focusing them does not select their whole content.
        If sender Is ctrConfiguraciónEnvíos OrElse
           sender Is ctrConfiguraciónRecepciones OrElse
           sender Is ctrConfiguraciónSaldo OrElse
           sender Is ctrConfiguraciónCorte Then

            sender.SelectionStart = 0
            sender.SelectionLength = 0

        End If

    End Sub
    ''' <summary>
    ''' Hides the character counter when any of the six fields loses focus. Layout is recalculated
    ''' only if the counter was visible.
    ''' </summary>
    Private Sub Me_StateCommonTextBox_LostFocus(sender As Object, e As EventArgs) Handles ctrClasificaciónEnvíos.LostFocus, ctrClasificaciónRecepciones.LostFocus, ctrConfiguraciónEnvíos.LostFocus, ctrConfiguraciónRecepciones.LostFocus, ctrConfiguraciónSaldo.LostFocus, ctrConfiguraciónCorte.LostFocus

        If Me.ctrStatusBarCaracteresDisponibles.Visible Then

            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()

        End If

    End Sub

    ''' <summary>
    ''' Runs for user edits and for the explicit calls from ControlesAcción. It tracks modification,
    ''' updates the counter and recomputes whether sample printing and saving are allowed.
    ''' </summary>
    Private Sub Me_TextChanged_Modificado(sender As Object, e As EventArgs) Handles ctrClasificaciónEnvíos.TextChanged, ctrClasificaciónRecepciones.TextChanged, ctrConfiguraciónEnvíos.TextChanged, ctrConfiguraciónRecepciones.TextChanged, ctrConfiguraciónSaldo.TextChanged, ctrConfiguraciónCorte.TextChanged

        ' Disabled fields are filled by code in Browsing and Frisked, so text changes on them are
        ' not treated as user edits.
        If Not sender.Enabled Then Exit Sub

        Me.Modificado = True

        'Actualizar las notificaciones...

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX Or TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.CaracterSeparatorLenght & FormatNumber(sender.MaxLength, 0)
        End If

        Me.ChangeNotificación(Constantes.MensajeListo)

        ' Printing needs a usable auxiliary folio and a non-Ninguno configuration in the selected
        ' print tab. For example, with a valid folio and the Saldo tab selected, an empty-looking
        ' Saldo configuration equal to Ninguno after Trim leaves CanPrint False.
        Me.CanPrint = Not ctrFolioAuxiliar.Trim = Constantes.Ninguno
        If ctrTabControlImpresiones.SelectedTab Is ctrTabItemEnvíos Then
            Me.CanPrint = Me.CanPrint AndAlso Not ctrConfiguraciónEnvíos.Text.Trim = Constantes.Ninguno
        ElseIf ctrTabControlImpresiones.SelectedTab Is ctrTabItemRecepciones Then
            Me.CanPrint = Me.CanPrint AndAlso Not ctrConfiguraciónRecepciones.Text.Trim = Constantes.Ninguno
        ElseIf ctrTabControlImpresiones.SelectedTab Is ctrTabItemSaldo Then
            Me.CanPrint = Me.CanPrint AndAlso Not ctrConfiguraciónSaldo.Text.Trim = Constantes.Ninguno
        ElseIf ctrTabControlImpresiones.SelectedTab Is ctrTabItemCorte Then
            Me.CanPrint = Me.CanPrint AndAlso Not ctrConfiguraciónCorte.Text.Trim = Constantes.Ninguno
        End If
        Me.ctrImprimirMuestra.Enabled = Me.CanPrint

        'Los botones que se personalizan en esta captura son...
        Me.CanSave = Me.CanEdit AndAlso Me.FormularioAcción = FormularioAcciónEnum.Editing

        Me.ctrGuardar.Enabled = Me.CanSave

    End Sub

    ''' <summary>
    ''' One handler for the three work-area buttons. The Enabled guard ignores clicks that arrive
    ''' while the controls are locked.
    ''' </summary>
    Private Sub Me_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click, ctrImprimirMuestra.Click

        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is ctrGuardar

                ' Locks the UI for the duration of the save. IBW_RunWorkerCompleted unlocks it, or
                ' the form closes.
                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                ' The texts are copied here on the UI thread because the worker thread must not
                ' read the controls. UpdateRecord then persists these values.
                With objRegistro
                    .ClasificaciónEnvíos = ctrClasificaciónEnvíos.Text
                    .ClasificaciónRecepciones = ctrClasificaciónRecepciones.Text
                    .ConfiguraciónEnvíos = ctrConfiguraciónEnvíos.Text
                    .ConfiguraciónRecepciones = ctrConfiguraciónRecepciones.Text
                    .ConfiguraciónSaldo = ctrConfiguraciónSaldo.Text
                    .ConfiguraciónCorte = ctrConfiguraciónCorte.Text
                End With

                Dim Argumentos As New BackgroundWorker.Argumentos()
                Argumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación

                If Not Me.ctrBackgroundWorker.IsBusy Then
                    Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                End If

            ' Setting DialogResult on a modal form closes it, which goes through Me_FormClosing
            ' and its unsaved-changes prompt.
            Case sender Is ctrCancelar : Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case sender Is ctrImprimirMuestra

                ' Sample printing runs synchronously on the UI thread with hand-built test data.
                ' Nothing is read from or written to the database.
                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeGenerandoReporte)
                Me.Refresh()

                ' Shipment sample: a sale document whose totals match its rows. Row 1 is 10 × 10 =
                ' 100 plus 16 tax = 116, row 2 is 90 × 10 = 900 plus 144 tax = 1044, and together
                ' they give 1000 + 160 = 1160.
                If ctrTabControlImpresiones.SelectedTab Is ctrTabItemEnvíos Then

                    'Envío...

                    Dim objVenta As New Database.Módulos.Ventas.Documentos.Registro

                    With objVenta

                        ' Clonar is called on the working branch with the document's Sucursal as
                        ' its argument.
                        SucursalDeTrabajo.Clonar(.Sucursal)
                        .Folio = "PRUEBA"
                        With .Cliente
                            .Código = "PRUEBA"
                            .NombreFiscal = "NOMBRE FISCAL PRUEBA"
                            .NombreComercial = "NOMBRE FISCAL PRUEBA"
                            .RFC = "RFC PRUEBA"
                        End With
                        .Fecha = Now
                        .FechaDeVencimiento = Now.AddDays(30)
                        .Estatus = Constantes.EstatusActivo
                        .SubTotal = 1000D
                        .Impuesto = 160D
                        .Total = 1160D
                        .Saldo = 0

                        With .Renglones

                            .Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
                                 .Sucursal = SucursalDeTrabajo.Código, .Folio = "PRUEBA", .Cliente = "PRUEBA",
                                 .Renglón = 1, .Cantidad = 10, .Unidad = "UNIDAD DE MEDIDA PRUEBA", .Descripción = "DESCRIPCIÓN LARGA DE PRUEBA PARA EL RENGLÓN",
                                 .SubTotalUnitario = 10D, .ImpuestoUnitario = 1.6D, .SubTotalTotal = 100D, .ImpuestoTotal = 16D, .Total = 116D
                                 })

                            .Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
                                 .Sucursal = SucursalDeTrabajo.Código, .Folio = "PRUEBA", .Cliente = "PRUEBA",
                                 .Renglón = 1, .Cantidad = 90, .Unidad = "UNIDAD DE MEDIDA PRUEBA", .Descripción = "DESCRIPCIÓN LARGA DE PRUEBA PARA EL RENGLÓN",
                                 .SubTotalUnitario = 10D, .ImpuestoUnitario = 1.6D, .SubTotalTotal = 900D, .ImpuestoTotal = 144D, .Total = 1044D
                                 })

                        End With

                    End With

                    Dim stConfiguraciónImpresora As String
                    stConfiguraciónImpresora = Constantes.Ninguno
                    ' The configuration text typed in the Envíos tab is what drives this print, so
                    ' a layout can be tried before it is saved.
                    stConfiguraciónImpresora = ctrConfiguraciónEnvíos.Text

                    ImpresiónDirecta.ImprimeCooperativaEnvío(Me, stConfiguraciónImpresora, Me.ctrFolioAuxiliar, objVenta)

                ElseIf ctrTabControlImpresiones.SelectedTab Is ctrTabItemRecepciones Then

                    'Recepción...

                    Dim objCompra As New Database.Módulos.Compras.Documentos.Registro

                    With objCompra

                        SucursalDeTrabajo.Clonar(.Sucursal)
                        .Folio = "PRUEBA"
                        With .Proveedor
                            .Código = "PRUEBA"
                            .NombreFiscal = "NOMBRE PROVEEDOR PRUEBA"
                            .NombreComercial = "NOMBRE PROVEEDOR PRUEBA"
                            .RFC = "RFC PRUEBA"
                        End With
                        .Fecha = Now
                        .FechaDeVencimiento = Now.AddDays(30)
                        .Estatus = Constantes.EstatusActivo
                        .SubTotal = 1000D
                        .Impuesto = 160D
                        .Total = 1160D
                        .Saldo = 0

                        With .Renglones

                            .Add(New Database.Módulos.Compras.Documentos.Renglones.Registro With {
                                 .Sucursal = SucursalDeTrabajo.Código, .Folio = "PRUEBA", .Proveedor = "PRUEBA",
                                 .Renglón = 1, .Cantidad = 10, .Unidad = "UNIDAD DE MEDIDA PRUEBA", .Descripción = "DESCRIPCIÓN LARGA DE PRUEBA PARA EL RENGLÓN",
                                 .SubTotalUnitario = 10D, .ImpuestoUnitario = 1.6D, .SubTotalTotal = 100D, .ImpuestoTotal = 16D, .Total = 116D
                                 })

                            .Add(New Database.Módulos.Compras.Documentos.Renglones.Registro With {
                                 .Sucursal = SucursalDeTrabajo.Código, .Folio = "PRUEBA", .Proveedor = "PRUEBA",
                                 .Renglón = 1, .Cantidad = 90, .Unidad = "UNIDAD DE MEDIDA PRUEBA", .Descripción = "DESCRIPCIÓN LARGA DE PRUEBA PARA EL RENGLÓN",
                                 .SubTotalUnitario = 10D, .ImpuestoUnitario = 1.6D, .SubTotalTotal = 900D, .ImpuestoTotal = 144D, .Total = 1044D
                                 })

                        End With

                    End With

                    Dim stConfiguraciónImpresora As String
                    stConfiguraciónImpresora = Constantes.Ninguno
                    stConfiguraciónImpresora = ctrConfiguraciónRecepciones.Text

                    ImpresiónDirecta.ImprimeCooperativaRecepción(Me, stConfiguraciónImpresora, Me.ctrFolioAuxiliar, objCompra)

                ElseIf ctrTabControlImpresiones.SelectedTab Is ctrTabItemSaldo Then

                    'Saldo...

                    Dim objPescador As New Database.Módulos.Cooperativas.Pescadores.Registro
                    With objPescador
                        .Código = "PRUEBA"
                        .Nombre = "NOMBRE PRUEBA"
                    End With

                    Dim stConfiguraciónImpresora As String
                    stConfiguraciónImpresora = Constantes.Ninguno
                    stConfiguraciónImpresora = ctrConfiguraciónSaldo.Text

                    ImpresiónDirecta.ImprimeCooperativaSaldo(Me, stConfiguraciónImpresora, Me.ctrFolioAuxiliar, objPescador, 1600.0)

                ElseIf ctrTabControlImpresiones.SelectedTab Is ctrTabItemCorte Then

                    'Corte...

                    Dim objVenta As New Database.Módulos.Ventas.Documentos.Registro

                    With objVenta

                        SucursalDeTrabajo.Clonar(.Sucursal)
                        .Folio = "PRUEBA"
                        With .Cliente
                            .Código = "PRUEBA"
                            .NombreFiscal = "NOMBRE FISCAL PRUEBA"
                            .NombreComercial = "NOMBRE FISCAL PRUEBA"
                            .RFC = "RFC PRUEBA"
                        End With
                        .Fecha = Now
                        .FechaDeVencimiento = Now.AddDays(30)
                        .Estatus = Constantes.EstatusActivo
                        .SubTotal = 1000D
                        .Impuesto = 160D
                        .Total = 1160D
                        .Saldo = 0

                        With .Renglones

                            .Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
                                 .Sucursal = SucursalDeTrabajo.Código, .Folio = "PRUEBA", .Cliente = "PRUEBA",
                                 .Renglón = 1, .Cantidad = 10, .Unidad = "UNIDAD DE MEDIDA PRUEBA", .Descripción = "DESCRIPCIÓN LARGA DE PRUEBA PARA EL RENGLÓN",
                                 .SubTotalUnitario = 10D, .ImpuestoUnitario = 1.6D, .SubTotalTotal = 100D, .ImpuestoTotal = 16D, .Total = 116D
                                 })

                            .Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
                                 .Sucursal = SucursalDeTrabajo.Código, .Folio = "PRUEBA", .Cliente = "PRUEBA",
                                 .Renglón = 1, .Cantidad = 90, .Unidad = "UNIDAD DE MEDIDA PRUEBA", .Descripción = "DESCRIPCIÓN LARGA DE PRUEBA PARA EL RENGLÓN",
                                 .SubTotalUnitario = 10D, .ImpuestoUnitario = 1.6D, .SubTotalTotal = 900D, .ImpuestoTotal = 144D, .Total = 1044D
                                 })

                        End With

                    End With

                    Dim objCompra As New Database.Módulos.Compras.Documentos.Registro

                    With objCompra

                        SucursalDeTrabajo.Clonar(.Sucursal)
                        .Folio = "PRUEBA"
                        With .Proveedor
                            .Código = "PRUEBA"
                            .NombreFiscal = "NOMBRE PROVEEDOR PRUEBA"
                            .NombreComercial = "NOMBRE PROVEEDOR PRUEBA"
                            .RFC = "RFC PRUEBA"
                        End With
                        .Fecha = Now
                        .FechaDeVencimiento = Now.AddDays(30)
                        .Estatus = Constantes.EstatusActivo
                        .SubTotal = 1000D
                        .Impuesto = 160D
                        .Total = 1160D
                        .Saldo = 0

                        With .Renglones

                            .Add(New Database.Módulos.Compras.Documentos.Renglones.Registro With {
                                 .Sucursal = SucursalDeTrabajo.Código, .Folio = "PRUEBA", .Proveedor = "PRUEBA",
                                 .Renglón = 1, .Cantidad = 10, .Unidad = "UNIDAD DE MEDIDA PRUEBA", .Descripción = "DESCRIPCIÓN LARGA DE PRUEBA PARA EL RENGLÓN",
                                 .SubTotalUnitario = 10D, .ImpuestoUnitario = 1.6D, .SubTotalTotal = 100D, .ImpuestoTotal = 16D, .Total = 116D
                                 })

                            .Add(New Database.Módulos.Compras.Documentos.Renglones.Registro With {
                                 .Sucursal = SucursalDeTrabajo.Código, .Folio = "PRUEBA", .Proveedor = "PRUEBA",
                                 .Renglón = 1, .Cantidad = 90, .Unidad = "UNIDAD DE MEDIDA PRUEBA", .Descripción = "DESCRIPCIÓN LARGA DE PRUEBA PARA EL RENGLÓN",
                                 .SubTotalUnitario = 10D, .ImpuestoUnitario = 1.6D, .SubTotalTotal = 900D, .ImpuestoTotal = 144D, .Total = 1044D
                                 })

                        End With

                    End With

                    Dim objPescador As New Database.Módulos.Cooperativas.Pescadores.Registro
                    With objPescador
                        .Código = "PRUEBA"
                        .Nombre = "NOMBRE PRUEBA"
                    End With

                    Dim stConfiguraciónImpresora As String
                    stConfiguraciónImpresora = Constantes.Ninguno
                    stConfiguraciónImpresora = ctrConfiguraciónCorte.Text

                    ImpresiónDirecta.ImprimeCooperativaCorte(Me, stConfiguraciónImpresora, Me.ctrFolioAuxiliar, Now, objPescador, New Database.Módulos.Ventas.Documentos.Colección From {objVenta}, New Database.Módulos.Compras.Documentos.Colección From {objCompra}, 0.0, 1600.0)

                End If

                ' Restores the UI after the synchronous print finishes.
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                Me.ChangeNotificación(Constantes.MensajeListo)
                Me.Refresh()

        End Select

    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Loading replaces objRegistro with a freshly filled instance, and
    ''' saving persists the instance that the save click filled.
    ''' </summary>
    Private Sub IBW_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim Argumentos As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)

        Try

            Select Case Argumentos.Operación

                ' FillRecord is called with Nothing as its argument.
                Case BackgroundWorker.OperacionesEnum.CargandoInformación : objRegistro = New Registro : objRegistro.FillRecord(Nothing)
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación : objRegistro.UpdateRecord()

            End Select

            'Asignamos el resultado de la operación...
            Argumentos.OperaciónCorrecta = True

            'Pasamos el control de los argumentos...
            e.Result = Argumentos

        Catch ex As Exception

            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False

            'Pasamos el control de los argumentos...
            e.Result = Argumentos

        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread after DoWork. On success it unlocks the UI and continues by operation:
    ''' a load goes to Frisked and possibly Editing, and a save closes the form.
    ''' </summary>
    Private Sub IBW_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim Argumentos As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)

        If Argumentos.OperaciónCorrecta Then

            'Cambiamos el valor de  la edición...
            Me.Modificado = False

            Me.ChangeProgresoControl(False, True)
            'Desbloqueta la pantalla...
            Me.DesbloquearControles(True)

            Select Case Argumentos.Operación

                ' The Frisked step must come first so the fields hold the loaded values before
                ' Editing enables them.
                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                    'Cargamos los datos...
                    Me.FormularioAcción = FormularioAcciónEnum.Frisked
                    'Controlamos las acciones...
                    Me.ControlesAcción()

                    ' The form switches to editing only for users with edit permission when
                    ' DatabaseAcción is UPDATE. Otherwise it stays read-only in Frisked.
                    If Me.CanEdit Then
                        If Me.DatabaseAcción = DatabaseAcciónEnum.UPDATE Then
                            'Cambiamos la forma de edición...
                            Me.FormularioAcción = FormularioAcciónEnum.Editing
                            'Controlamos las acciones...
                            Me.ControlesAcción()

                            Me.Modificado = False

                            ctrClasificaciónEnvíos.Focus()
                        End If
                    End If

                    Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.Cursor = Cursors.Default
                    ' Leaves early so that the close-on-failed-load block at the end does not run
                    ' after a successful load.
                    Exit Sub

                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' A Yes result closes the modal form and signals a successful save to the code
                    ' that opened it.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes

            End Select

        Else

            ' A MySqlException shows the database error message. Any other exception restores the
            ' screen and the cursor and shows the exception's own message.
            If Argumentos.HasExcepción Then
                If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    'Cambiamos la notificación...
                    Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    'Cambiamos la forma del cursor...
                    Me.Cursor = Cursors.Default
                    'Desplegamos el mensaje de error...
                    Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)

                Else

                    'Cambiamos la notificación...
                    Me.ChangeNotificación(Constantes.MensajeListo)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    'Cambiamos la forma del cursor...
                    Me.Cursor = Cursors.Default
                    'Desplegamos el mensaje de error...
                    Windows.Forms.MessageBox.Show(Me, Argumentos.Excepción.Message, Me.Text, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)

                End If
            End If

        End If

        ' This point is reached for a load only when it failed, since a successful load exits
        ' above. The form closes because there is no record to show, with DatabaseAcción set to
        ' SELECT first.
        If Argumentos.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then

            Me.DatabaseAcción = DatabaseAcciónEnum.SELECT
            Me.Close()

        End If

    End Sub

#End Region

End Class
End Namespace
