' Drives a purchase-movement screen: the user picks a movement type, then finds an existing
' document by folio to view or cancel, or takes the next folio, chooses a supplier and enters date
' and amount to save a new one. `FormularioAcción` is the state that `InicializarControles`
' applies to the inputs; key, click, selection and closing handlers move it forward or back. Every
' database call goes through `ctrBackgroundWorker` with a `BackgroundWorker.Argumentos` naming the
' operation. `DoWork` fills its `Resultado` or exception, and `RunWorkerCompleted` updates the
' form from it. `objRegistro` and `objAplicaciones` carry the current document and its chosen
' applications between these steps.
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.JALRINIX.Database.Módulos.Compras
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Compras
Partial Public Class Movimientos
    Inherits Core.Forms.Templates.CatalogForm

#Region "Declaraciones"
    ''' <summary>
    ''' Current document. It is set from a folio lookup or search dialog to be displayed, or rebuilt
    ''' from the inputs on save. The worker's `AddRecord` and `CancelRecord` act on it, and most
    ''' state resets in `InicializarControles` set it to Nothing.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Compras.Documentos.Registro
    ''' <summary>
    ''' Movement types the user may use. They are filled on the worker thread during
    ''' `CargandoInformación` and bound as `ctrTipo`'s data source once loading completes.
    ''' </summary>
    Private WithEvents objConfiguraciónMovimientos As Database.Módulos.Compras.Configuración.Movimientos.Colección
    ''' <summary>
    ''' Used twice: as the first index of the 5-to-30 loop that checks the user's special actions,
    ''' and as a value in the `Where` text that loads the movement types.
    ''' </summary>
    Private intLimiteDeDescuentoAutorizado As Integer = 5
    ''' <summary>
    ''' Colour from the style provider. When it is not Nothing, the constructor recolours the three
    ''' button icons with it.
    ''' </summary>
    Private objColorConfiguredInSettings As Object = Nothing
    ''' <summary>
    ''' Applications chosen in the `Aplicaciones` dialog. Their sum becomes the amount. On save they
    ''' are attached to the document, and for `DescontarDelSaldo` types they are used to prorate
    ''' subtotal and tax.
    ''' </summary>
    Private objAplicaciones As Database.Módulos.Compras.Aplicaciones.Colección = Nothing
    ''' <summary>
    ''' Gate so the applications dialog opens once per pass through the amount field. Focus on
    ''' `ctrFecha` sets it True, opening the dialog clears it, and stepping back from
    ''' `PreEliminación` clears it too.
    ''' </summary>
    Private blnCalculoÚnicoDeImporte As Boolean = True
#End Region

#Region "Formulario"
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializar base del formulario.
        InicializaControles()

        ' Width of the working area of the screen that holds `Mensajes.ParentForm`. The form is
        ' sized to 60% of it, e.g. 1920 gives `CInt(1152.0)` = 1152 pixels wide, keeping the
        ' designer height.
        Dim intAnchoPorcentaje As Integer = Screen.FromControl(Mensajes.ParentForm).WorkingArea.Width

        Size = New Size(CInt(intAnchoPorcentaje * 0.6), Height)
        StartPosition = FormStartPosition.CenterScreen
        ' Button icons are scaled to 12x12 pixels before any recolouring, so `ChangeColor` works
        ' on the small images.
        ctrFolio.ButtonCustom.Image = Imágenes.Resize(My.Resources.View2, 12, 12)
        ctrFolio.ButtonCustom2.Image = Imágenes.Resize(My.Resources.New2, 12, 12)
        ctrProveedor.ButtonCustom.Image = Imágenes.Resize(My.Resources.New2, 12, 12)

        ' Reads the style attribute of `ctrProveedor` for its button tooltip. A non-Nothing result
        ' triggers the recolouring below on all three button images.
        objColorConfiguredInSettings = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrProveedor), ctrProveedor.ButtonCustom.Tooltip)
        If objColorConfiguredInSettings IsNot Nothing Then
            ctrFolio.ButtonCustom.Image = Imágenes.ChangeColor(ctrFolio.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorConfiguredInSettings, True)
            ctrFolio.ButtonCustom2.Image = Imágenes.ChangeColor(ctrFolio.ButtonCustom2.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorConfiguredInSettings, True)
            ctrProveedor.ButtonCustom.Image = Imágenes.ChangeColor(ctrProveedor.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorConfiguredInSettings, True)
        End If
    End Sub
#End Region

#Region "Cargando Formulario"
    ''' <summary>
    ''' Applies the user's permissions, fixes the toolbar items and leaves the form in `Consultando`
    ''' with every input disabled until the movement types are loaded by `Movimientos_Shown`.
    ''' </summary>
    Private Sub Movimientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        '' Inicilizar la seguridad y validaciones por formulario
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each `Can` flag is True only when the user's action parameters do not contain the
        ' matching constant. For example, a list containing `ParámetroEliminar` makes `CanDelete`
        ' False, and the cancel item never enables.
        CanAddNew = (Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar))
        CanEdit = (Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar))
        CanDelete = (Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar))

        '' Bloqueando los controles que no tienen permiso de ser modificados o utilizados por el
        '' usuario.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These containers are what `BloquearControles` and `DesbloquearControles` lock while a
        ' background operation runs.
        ControlesABloquear.Add(ctrButtonsBar)

        ' The three toolbar items are taken out of any option group and unchecked, so they behave
        ' as plain buttons rather than a toggle set.
        ctrToolItemNew.OptionGroup = Constantes.Ninguno
        ctrToolItemEdit.OptionGroup = Constantes.Ninguno
        ctrToolItemDelete.OptionGroup = Constantes.Ninguno

        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False
        ' The delete item is relabelled for cancelling: its click calls `CancelRecord` on the
        ' displayed document instead of removing it.
        ctrToolItemDelete.Text = My.Resources.Movimientos_Cancelar
        FormularioAcción = FormularioAcciónEnum.Consultando
        InicializarControles()

        ' Showing and refreshing here lets the form paint before `Shown` locks it and starts
        ' loading.
        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Once visible, locks the form, shows progress and loads the authorized movement types in the
    ''' background. Nothing else can proceed until that finishes.
    ''' </summary>
    Private Sub Movimientos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()
        Dim objParams As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
        ' `RunWorkerAsync` raises `InvalidOperationException` when the worker is busy, so the
        ' request is only started if the worker is idle.
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objParams)
    End Sub
#End Region

#Region "Manejo de Controles"
    Private Sub DatabaseControlsKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Si se presiona el ENTER, el comportamiento predeterminado se cancela y se emula al TAB
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            ' Determinación de la acción a realizarse a través del control que generó el evento de KeyPress
            Select Case True
                ' Enter on the type list starts the folio step. The state reset also makes the
                ' amount read-only when the selected type is `DescontarDelSaldo`.
                Case ActiveControl Is ctrTipo
                    FormularioAcción = FormularioAcciónEnum.BúsquedaDinámica
                    InicializarControles()
                    ctrFolio.Focus()
                Case ActiveControl Is ctrFolio
                    ProcessTabKey(True)
                Case ActiveControl Is ctrProveedor
                    ProcessTabKey(True)
                Case ActiveControl Is ctrNombreProveedor
                    ProcessTabKey(True)
                Case ActiveControl Is ctrFecha
                    ProcessTabKey(True)
                ' Enter on the amount returns focus to the date instead of tabbing onward, so the
                ' two editable fields of `PreEliminación` alternate.
                Case ActiveControl Is ctrImporte
                    ctrFecha.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 runs the search button of the focused box. On `ctrFolio` it is the second button, which
    ''' `DatabaseControlsEnter` handles. On `ctrProveedor` it is the first button, which the same
    ''' handler takes.
    ''' </summary>
    Private Sub DatabaseControlsKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                ' The nested `Select Case` on Boolean tests is an if/else-if: folio first, then
                ' supplier. Any other focused control makes F6 do nothing beyond being suppressed.
                Select Case ActiveControl Is ctrFolio
                    Case True
                        ctrFolio.PerformButtonCustom2Click()
                    Case False
                        Select Case ActiveControl Is ctrProveedor
                            Case True
                                ctrProveedor.PerformButtonCustomClick()
                        End Select
                End Select
        End Select
    End Sub
#End Region

#Region "Cerrando el Formulario"
    ''' <summary>
    ''' Closing works as a back button. `Búsqueda` goes to folio entry, folio entry goes to type
    ''' selection, supplier entry goes to folio entry, and `PreEliminación` goes to supplier entry
    ''' after confirmation. Only `Consultando` and `Agregando` let the form actually close.
    ''' </summary>
    Private Sub DatabaseClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Si aún se ejecuta la comunicación con MySql, se cancela el cierre del formulario
        If ctrBackgroundWorker.IsBusy Then
            ' Cancelling while the worker is busy keeps the form alive for `RunWorkerCompleted`,
            ' which still updates its controls.
            e.Cancel = True
        Else
            ' Si el formulario está mostrando un movimiento, se cancela el cierre y se regresa
            ' a la captura del folio
            If FormularioAcción = FormularioAcciónEnum.Búsqueda Then
                FormularioAcción = FormularioAcciónEnum.BúsquedaDinámica
                InicializarControles()
                ctrFolio.Focus()
                e.Cancel = True

                ' Leaving here is required. The state is now `BúsquedaDinámica`, so falling into
                ' the `Select` below would step back a second time to `Agregando`.
                Exit Sub
            End If

            Select Case FormularioAcción
                Case FormularioAcciónEnum.BúsquedaDinámica
                    FormularioAcción = FormularioAcciónEnum.Agregando
                    InicializarControles()
                    ctrTipo.Focus()
                    e.Cancel = True
                Case FormularioAcciónEnum.Eliminando
                    FormularioAcción = FormularioAcciónEnum.BúsquedaDinámica
                    InicializarControles()
                    ctrFolio.Focus()
                    e.Cancel = True
                Case FormularioAcciónEnum.PreEliminación
                    If ShowNotSaveMessage(Me).Resultado <> DialogResult.Yes Then
                        e.Cancel = True
                    Else
                        ' Clearing the gate keeps the applications dialog from opening on the
                        ' amount field until `ctrFecha` has received focus again.
                        blnCalculoÚnicoDeImporte = False
                        FormularioAcción = FormularioAcciónEnum.Eliminando
                        InicializarControles()
                        ctrProveedor.Focus()
                        e.Cancel = True
                    End If
            End Select
        End If
    End Sub
#End Region

#Region "Manejo del formulario según la Acción del formulario y el flujo de Búsqueda"
    ''' <summary>
    ''' Applies the current `FormularioAcción` to the form: which inputs are enabled, which values
    ''' are cleared, and the button set. Every state transition in this form assigns the state and
    ''' then calls this method, so it must run after the assignment.
    ''' </summary>
    Private Sub InicializarControles()
        ' Inicializar Controles y Variables
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Consultando
                ' Only the close/cancel button is enabled in this state; save stays off until
                ' `DatabaseControlsChanged` allows it.
                ActionButtons(False, True, False, False, False, False, False)
                ' Dropping the document and applications here means a later save or cancel cannot
                ' act on a previous selection.
                objRegistro = Nothing
                objAplicaciones = Nothing
                ctrTipo.Enabled = False
                ctrFolio.Enabled = False
                ctrProveedor.Enabled = False
                ctrNombreProveedor.Enabled = False
                ctrFecha.Enabled = False
                ctrImporte.Enabled = False
                ctrFolio.Text = Constantes.Ninguno
                ctrFolio.RegistroSeleccionado = Nothing
                ctrProveedor.Text = Constantes.Ninguno
                ctrProveedor.RegistroSeleccionado = Nothing
                ctrNombreProveedor.Text = Constantes.Ninguno
                ctrFecha.Value = Now
                ctrImporte.Value = 0
                ctrEstatus.StopFlash()
                ctrEstatus.Visible = False
                ctrToolItemDelete.Enabled = False
                Modificado = False
            Case FormularioAcciónEnum.Agregando
                ActionButtons(False, True, False, False, False, False, False)
                objRegistro = Nothing
                objAplicaciones = Nothing
                ctrTipo.Enabled = True
                ctrFolio.Enabled = False
                ctrProveedor.Enabled = False
                ctrNombreProveedor.Enabled = False
                ctrFecha.Enabled = False
                ctrImporte.Enabled = False
                ctrFolio.Text = Constantes.Ninguno
                ctrFolio.RegistroSeleccionado = Nothing
                ctrProveedor.Text = Constantes.Ninguno
                ctrProveedor.RegistroSeleccionado = Nothing
                ctrNombreProveedor.Text = Constantes.Ninguno
                ctrFecha.Value = Now
                ctrImporte.Value = 0
                ctrEstatus.StopFlash()
                ctrEstatus.Visible = False
                ctrToolItemDelete.Enabled = False
                FormularioAcción = FormularioAcciónEnum.Agregando
                Modificado = False
            Case FormularioAcciónEnum.BúsquedaDinámica
                ActionButtons(False, True, False, False, False, False, False)
                objRegistro = Nothing
                objAplicaciones = Nothing
                ctrTipo.Enabled = False
                ctrFolio.Enabled = True
                ctrProveedor.Enabled = False
                ctrNombreProveedor.Enabled = False
                ctrFecha.Enabled = False
                ctrImporte.Enabled = False
                ' The cast requires a selected type, which holds because the form closes when no
                ' types load. For `DescontarDelSaldo` types the amount cannot be typed and comes
                ' only from the applications dialog opened in `DatabaseControlsGotFocus`.
                ctrImporte.IsInputReadOnly = CType(ctrTipo.SelectedItem, Database.Módulos.Compras.Configuración.Movimientos.Registro).Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo
                ctrFolio.Text = Constantes.Ninguno
                ctrFolio.RegistroSeleccionado = Nothing
                ctrProveedor.Text = Constantes.Ninguno
                ctrProveedor.RegistroSeleccionado = Nothing
                ctrNombreProveedor.Text = Constantes.Ninguno
                ctrFecha.Value = Now
                ctrImporte.Value = 0
                ctrEstatus.StopFlash()
                ctrEstatus.Visible = False
                ctrToolItemDelete.Enabled = False
                FormularioAcción = FormularioAcciónEnum.BúsquedaDinámica
                ' Recomputes `CanSave`, which is False outside `PreEliminación`, so `ctrGuardar`
                ' is disabled. The `Modificado` it sets is reset just after.
                DatabaseControlsChanged(ctrFolio, EventArgs.Empty)
                Modificado = False
            ' The state named `Eliminando` is the supplier-entry step. It clears supplier, date
            ' and amount but keeps `ctrFolio.Text`, which holds the folio just obtained or typed.
            Case FormularioAcciónEnum.Eliminando
                ActionButtons(False, True, False, False, False, False, False)
                objRegistro = Nothing
                objAplicaciones = Nothing
                ctrTipo.Enabled = False
                ctrFolio.Enabled = False
                ctrProveedor.Enabled = True
                ctrNombreProveedor.Enabled = False
                ctrFecha.Enabled = False
                ctrImporte.Enabled = False
                ctrProveedor.Text = Constantes.Ninguno
                ctrProveedor.RegistroSeleccionado = Nothing
                ctrNombreProveedor.Text = Constantes.Ninguno
                ctrFecha.Value = Now
                ctrImporte.Value = 0
                ctrEstatus.StopFlash()
                ctrEstatus.Visible = False
                ctrToolItemDelete.Enabled = False
                FormularioAcción = FormularioAcciónEnum.Eliminando
                DatabaseControlsChanged(ctrFolio, EventArgs.Empty)
                Modificado = False
            ' Keeps `objRegistro`, `objAplicaciones` and the field values, and only changes which
            ' inputs are enabled: date and amount become editable once a supplier is chosen.
            Case FormularioAcciónEnum.PreEliminación
                ActionButtons(False, True, False, False, False, False, False)
                ctrTipo.Enabled = False
                ctrFolio.Enabled = False
                ctrProveedor.Enabled = False
                ctrNombreProveedor.Enabled = False
                ctrFecha.Enabled = True
                ctrImporte.Enabled = True
                FormularioAcción = FormularioAcciónEnum.PreEliminación
                DatabaseControlsChanged(ctrFolio, EventArgs.Empty)
                Modificado = False
            ' Displays an existing document read-only, so `objRegistro` must be set before this
            ' state is applied. The other inputs keep the disabled state of the folio step that
            ' precedes it.
            Case FormularioAcciónEnum.Búsqueda
                ActionButtons(False, True, False, False, CanDelete, False, False)
                ctrFolio.Enabled = False

                With objRegistro
                    ctrFolio.Text = .Folio
                    ctrProveedor.Text = .Proveedor.Código
                    ctrProveedor.RegistroSeleccionado = .Proveedor
                    ' Display text is the fiscal name, then the RFC marker resource, the RFC, and
                    ' the closing marker resource. The supplier branch of `SearchTextBoxClick`
                    ' builds the same format.
                    ctrNombreProveedor.Text = .Proveedor.NombreFiscal & My.Resources.GlobalForm_Distintivo_RFC & .Proveedor.RFC & My.Resources.GlobalForm_Distintivo_F
                    ctrFecha.Value = .Fecha
                    ctrImporte.Value = .Total
                    Dim strEstatus As String = Constantes.Ninguno

                    ' A status other than active or cancelled leaves the label as
                    ' `Constantes.Ninguno`.
                    Select Case .Estatus
                        Case Constantes.EstatusActivo
                            strEstatus = My.Resources.CatalogForm_ctrEstatus_Activo
                        Case Constantes.EstatusCancelado
                            strEstatus = My.Resources.MovimientosCaja_ctrEstatus_Movimientocancelado
                    End Select

                    ctrEstatus.Text = strEstatus
                    ctrEstatus.Visible = True
                    ctrEstatus.StartFlash()
                    ' Cancelling is offered only once. For example, with `CanDelete` True and
                    ' status `EstatusCancelado` the item stays disabled.
                    ctrToolItemDelete.Enabled = (CanDelete AndAlso (Not (.Estatus = Constantes.EstatusCancelado)))
                End With

                Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Event hooks with no body. `DatabaseAccionChanged` is also called directly after the types
    ''' load, so code added here runs at that point too.
    ''' </summary>
    Private Sub DatabaseAccionChanged() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub DatabaseFormularioChanged(ByVal strMensaje As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Sets the toolbar and form buttons together. `ctrGuardar` mirrors save and `ctrCancelar`
    ''' mirrors close. A toolbar item that is not visible always stays disabled, whatever flag is
    ''' passed.
    ''' </summary>
    Private Sub ActionButtons(Optional ByVal blnSave As Boolean = True,
                              Optional ByVal blnClose As Boolean = True,
                              Optional ByVal blnNew As Boolean = True,
                              Optional ByVal blnEdit As Boolean = True,
                              Optional ByVal blnDelete As Boolean = True,
                              Optional ByVal blnSearch As Boolean = True,
                              Optional ByVal blnPrint As Boolean = True)
        ctrToolItemSave.Enabled = blnSave
        ctrGuardar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = blnClose
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' e.g. `blnNew` = True with `ctrToolItemNew` hidden yields Enabled = False.
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, blnNew, False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, blnEdit, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, blnDelete, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, blnSearch, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, blnPrint, False)
    End Sub

    Private Sub FocusIn(ByVal sender As Object) Handles ctrProveedor.EsperandoSelección
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Shared by the `RegistroChanged` events of both search boxes and called directly by other
    ''' handlers. A valid folio moves to supplier entry, and a valid supplier moves to
    ''' `PreEliminación`. The `objRegistro` parameter shadows the field of that name, so assignments
    ''' here use the passed record and leave the field alone.
    ''' </summary>
    Private Sub SearchTextBoxClick(ByVal sender As Object, ByVal objRegistro As Object) Handles ctrProveedor.RegistroChanged, ctrFolio.RegistroChanged
        Select Case True
            Case (sender Is ctrFolio)
                ' `sender` is `Object`, so `Enabled`, `RegistroSeleccionado` and its members are
                ' resolved by late binding at run time.
                If Not sender.Enabled Then Exit Sub
                ' The decision uses the record already held by the control, not the parameter.
                ' With no record, or a folio equal to `Constantes.Ninguno`, the text is cleared
                ' and focus stays on the folio.
                If (sender.RegistroSeleccionado IsNot Nothing) AndAlso (sender.RegistroSeleccionado.Folio <> Constantes.Ninguno) Then
                    If (Not (ctrFolio.Text = sender.RegistroSeleccionado.Folio)) Then
                        ctrFolio.Enabled = False
                        ctrFolio.Text = CStr(sender.RegistroSeleccionado.Folio)
                        ctrFolio.RegistroSeleccionado = objRegistro
                    End If

                    ' A valid folio moves on to the supplier step, which keeps the folio text.
                    FormularioAcción = FormularioAcciónEnum.Eliminando
                    InicializarControles()
                    ctrProveedor.Focus()
                Else
                    ctrFolio.Text = Constantes.Ninguno
                    ctrFolio.Focus()
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
            Case (sender Is ctrProveedor)
                If Not sender.Enabled Then Exit Sub
                ' A supplier is accepted only when its code differs from `Constantes.Ninguno`;
                ' otherwise both supplier fields are cleared.
                If (sender.RegistroSeleccionado IsNot Nothing) AndAlso (sender.RegistroSeleccionado.Código <> Constantes.Ninguno) Then
                    If (Not (ctrProveedor.Text = sender.RegistroSeleccionado.Código)) Then
                        ctrProveedor.Enabled = False
                        ctrProveedor.Text = CStr(sender.RegistroSeleccionado.Código)
                        ctrProveedor.RegistroSeleccionado = objRegistro
                    End If

                    ctrNombreProveedor.Text = sender.RegistroSeleccionado.NombreFiscal & My.Resources.GlobalForm_Distintivo_RFC & sender.RegistroSeleccionado.RFC & My.Resources.GlobalForm_Distintivo_F
                    ' Choosing the supplier enables date and amount. Focusing `ctrFecha` also
                    ' re-arms the one-time applications dialog.
                    FormularioAcción = FormularioAcciónEnum.PreEliminación
                    InicializarControles()
                    ctrFecha.Focus()
                Else
                    ctrProveedor.Text = Constantes.Ninguno
                    ctrNombreProveedor.Text = Constantes.Ninguno
                    ctrProveedor.Focus()
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
        End Select
        sender.IsRegistroButtonX = True
        ' Runs the save-enable check so `ctrGuardar` reflects the newly selected supplier.
        DatabaseControlsChanged(sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Search request from either box. On the folio, text equal to `Constantes.Ninguno` asks for
    ''' the next folio (first button); other text looks that folio up (second button). On the
    ''' supplier it always goes through the first button.
    ''' </summary>
    Private Sub FlowSearch(ByVal sender As Object) Handles ctrProveedor.IniciarBúsqueda, ctrFolio.IniciarBúsqueda
        Select Case True
            Case (sender Is ctrFolio)
                If (ctrFolio.Text = Constantes.Ninguno) Then
                    ctrFolio.PerformButtonCustomClick()
                Else
                    ctrFolio.PerformButtonCustom2Click()
                End If
            Case (sender Is ctrProveedor)
                ctrProveedor.PerformButtonCustomClick()
        End Select
    End Sub

    ''' <summary>
    ''' Handles the folio's second button and the supplier's first. An empty (trimmed) box opens a
    ''' search dialog: documents of the selected type for the folio, suppliers searched on
    ''' `"RAZONSOC"` for the supplier. Otherwise the typed text is looked up in the background. If a
    ''' dialog returns Nothing, the form stays as it was.
    ''' </summary>
    Private Sub DatabaseControlsEnter(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFolio.ButtonCustom2Click, ctrProveedor.ButtonCustomClick
        ' Disabled buttons are honoured even for calls from F6 or `FlowSearch`, which press the
        ' buttons in code.
        If sender Is ctrFolio AndAlso Not sender.ButtonCustom2.Enabled Then Exit Sub
        If sender Is ctrProveedor AndAlso Not sender.ButtonCustom.Enabled Then Exit Sub

        ' Genera el comportamiento del form con respecto a la Acción
        If sender Is ctrFolio AndAlso ctrFolio.Text.Trim.Length = 0 Then
            ' The selected type's code filters the document search, so only folios of the current
            ' movement type are offered.
            objRegistro = CType(Búsquedas.BuscarRegistro(
                Me,
                Módulos.Aplicaciones.AplicacionesEnum.COMDOC,
                Core.Database.Enumeraciones.ModificadoresSqlEnum.ComienzaCon,
                Constantes.BúsquedaCódigo,
                CInt(ctrTipo.SelectedItem.Código),
                Constantes.Ninguno,
                False
            ), Database.Módulos.Compras.Documentos.Registro)

            ' A document picked from the dialog is shown read-only. The final state set here is
            ' `Búsqueda`, whatever state `SearchTextBoxClick` left.
            If (objRegistro IsNot Nothing) Then
                SearchTextBoxClick(ctrFolio, objRegistro)
                ctrFolio.RegistroSeleccionado = objRegistro
                DatabaseControlsChanged(sender, EventArgs.Empty)
                FormularioAcción = FormularioAcciónEnum.Búsqueda
                InicializarControles()
                ctrCancelar.Focus()
                Exit Sub
            End If
        ElseIf sender Is ctrProveedor AndAlso ctrProveedor.Text.Trim.Length = 0 Then
            Dim objSeleccionado As Object = Búsquedas.BuscarRegistro(
                Me,
                Módulos.Aplicaciones.AplicacionesEnum.COMPRO,
                Core.Database.Enumeraciones.ModificadoresSqlEnum.ComienzaCon,
                "RAZONSOC",
                0,
                Constantes.Ninguno,
                False
            )

            ' The supplier record is set on the control before `SearchTextBoxClick`, which reads
            ' it from there to move on to `PreEliminación`.
            If (objSeleccionado IsNot Nothing) Then
                ctrProveedor.RegistroSeleccionado = objSeleccionado
                SearchTextBoxClick(ctrProveedor, objSeleccionado)
                DatabaseControlsChanged(sender, EventArgs.Empty)
                Exit Sub
            End If
        Else
            ' Typed text: lock the form and run `GetRegistro` or `GetProveedor`.
            ' `RunWorkerCompleted` decides between an exact match and a list of candidates.
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Refresh()
            Dim objParams As BackgroundWorker.Argumentos = Nothing

            Select Case True
                Case (sender Is ctrFolio)
                    objParams = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}
                Case (sender Is ctrProveedor)
                    objParams = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GetProveedor}
            End Select

            If (objParams IsNot Nothing) AndAlso Not ctrBackgroundWorker.IsBusy Then
                ctrBackgroundWorker.RunWorkerAsync(objParams)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The folio's first button requests the next free folio for the selected type. The result
    ''' arrives in the `GetSiguienteFolio` branch of `RunWorkerCompleted`.
    ''' </summary>
    Private Sub DatabaseControlsExit(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFolio.ButtonCustomClick
        If Not sender.ButtonCustom.Enabled Then Exit Sub

        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeBuscandoInformación)
        Refresh()
        Dim objParams As BackgroundWorker.Argumentos = Nothing

        Select Case True
            Case (sender Is ctrFolio)
                objParams = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
        End Select

        If (objParams IsNot Nothing) AndAlso Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(objParams)
        End If
    End Sub

    ''' <summary>
    ''' Shows a character counter for text boxes and, on the amount field, may open the applications
    ''' dialog.
    ''' </summary>
    Private Sub DatabaseControlsGotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFolio.GotFocus, ctrProveedor.GotFocus, ctrTipo.GotFocus, ctrImporte.GotFocus, ctrFecha.GotFocus, ctrNombreProveedor.GotFocus
        If (TypeOf sender Is TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then
            ' Counter text is current length, `Constantes.Slash`, then `MaxLength`; e.g. "123" in
            ' a box of 10 shows "3", the slash, then "10".
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.Slash & FormatNumber(sender.MaxLength, 0)

            If (Not ctrStatusBarCaracteresDisponibles.Visible) Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If


        If (sender Is ctrFecha) Then blnCalculoÚnicoDeImporte = True

        ' The dialog opens only for a read-only amount (a `DescontarDelSaldo` type), with no
        ' applications chosen yet and the gate armed. The amount is enabled only in
        ' `PreEliminación`, after a supplier was selected, so `RegistroSeleccionado` is set for
        ' the line below.
        If (sender Is ctrImporte) AndAlso
           ctrImporte.IsInputReadOnly AndAlso
               objAplicaciones Is Nothing AndAlso
               blnCalculoÚnicoDeImporte Then
            blnCalculoÚnicoDeImporte = False

            ' The dialog receives the supplier code. Its collection is kept only when it returns
            ' `DialogResult.Yes`; any other answer leaves `objAplicaciones` Nothing.
            Dim objForm As New Aplicaciones With {._CódigoReferencia = ctrProveedor.RegistroSeleccionado.Código}

            If (objForm.ShowDialog(Me) = DialogResult.Yes) Then
                objAplicaciones = objForm.objColección
            End If

            objForm.Dispose()
            objForm = Nothing

            If (objAplicaciones IsNot Nothing) Then
                If objAplicaciones.Count > 0 Then
                    Dim decTotal As Decimal = 0
                    Dim strReferencia As String = Constantes.Ninguno

                    ' The amount is the sum of the application amounts; e.g. rows of 100.00 and
                    ' 250.50 give 350.50. An empty collection leaves the amount unchanged.
                    For Each objrow As Database.Módulos.Compras.Aplicaciones.Registro In objAplicaciones
                        decTotal += objrow.Importe

                        If strReferencia.Length = 0 Then
                            strReferencia = objrow.ReferenciaTipoAbreviatura & Constantes.Guión & objrow.ReferenciaFolio
                        Else
                            strReferencia += ", " & objrow.ReferenciaTipoAbreviatura & Constantes.Guión & objrow.ReferenciaFolio
                        End If
                    Next

                    ctrImporte.Value = decTotal
                End If
            End If

            ' Focus goes back to the date. With `objAplicaciones` now set, re-entering the amount
            ' does not reopen the dialog until a state reset clears it.
            ctrFecha.Focus()
        End If
    End Sub

    Private Sub DatabaseControlsLostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFolio.LostFocus, ctrProveedor.LostFocus, ctrTipo.LostFocus, ctrImporte.LostFocus, ctrFecha.LostFocus, ctrNombreProveedor.LostFocus
        If (ctrStatusBarCaracteresDisponibles.Visible) Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Change handler for every input, and also called directly after state changes. Changes from
    ''' disabled controls are ignored. It marks the form modified, updates the counter and
    ''' recomputes whether saving is allowed.
    ''' </summary>
    Private Sub DatabaseControlsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFecha.ValueChanged, ctrNombreProveedor.TextChanged, ctrFolio.TextChanged, ctrProveedor.TextChanged, ctrImporte.ValueChanged
        If Not sender.Enabled Then Exit Sub

        Modificado = True

        If (TypeOf sender Is TextBoxX) OrElse (TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX) Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.Slash & FormatNumber(sender.MaxLength, 0)
        End If

        ChangeNotificación(Constantes.MensajeListo)
        ' Saving needs all three: state `PreEliminación`, a supplier whose code differs from
        ' `Constantes.Ninguno`, and an amount above zero. For example, a chosen supplier with
        ' amount 0 keeps `ctrGuardar` disabled.
        CanSave = (FormularioAcción = FormularioAcciónEnum.PreEliminación)
        CanSave = (CanSave AndAlso (Not (ctrProveedor.RegistroSeleccionado Is Nothing) AndAlso (ctrProveedor.RegistroSeleccionado.Código <> Constantes.Ninguno)))
        CanSave = CanSave AndAlso ctrImporte.Value > 0
        ctrGuardar.Enabled = CanSave
    End Sub

    ''' <summary>
    ''' Click handler for save, cancel and the cancel-document toolbar item. `IsTrue` on the
    ''' late-bound sender decides whether the click is acted on.
    ''' </summary>
    Private Sub DatabaseControlsPreviewKeyDown(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrToolItemDelete.Click
        If Not sender.IsTrue Then Exit Sub

        Select Case True
            Case sender Is ctrGuardar
                ' Grabación del movimiento
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Refresh()
                ' A new document is built from the inputs and replaces `objRegistro`. The worker
                ' thread's `AddRecord` uses this object.
                objRegistro = New Database.Módulos.Compras.Documentos.Registro

                With objRegistro
                    .Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo
                    .Tipo = CType(ctrTipo.SelectedItem, Database.Módulos.Compras.Configuración.Movimientos.Registro)
                    .Folio = ctrFolio.Text
                    ' The supplier's data is passed to the new document's `Proveedor` through
                    ' `CopyTo`, so that member must exist on a freshly created `Registro`.
                    ctrProveedor.RegistroSeleccionado.CopyTo(.Proveedor)
                    .Fecha = ctrFecha.Value
                    .Estatus = Constantes.EstatusActivo
                    .SubTotal = ctrImporte.Value
                    .Impuesto = Decimal.Zero
                    .Total = ctrImporte.Value

                    ' For `DescontarDelSaldo` the document leaves no balance and is due on its own
                    ' date. Its subtotal and tax are prorated from each related document, e.g.
                    ' applying 500 to a document of total 1160 (subtotal 1000, tax 160) gives
                    ' proportion 500/1160, adding 431.03 to subtotal and 68.97 to tax. The amount
                    ' is only above zero here after the dialog set `objAplicaciones`.
                    If .Tipo.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
                        .Saldo = Decimal.Zero
                        .FechaDeVencimiento = .Fecha

                        Dim decSubTotal As Decimal = 0
                        Dim decImpuesto As Decimal = 0

                        For Each obj As Database.Módulos.Compras.Aplicaciones.Registro In objAplicaciones
                            Dim decProporción As Decimal = obj.Importe / obj.DocumentoRelacionado.Total

                            decSubTotal += (obj.DocumentoRelacionado.SubTotal * decProporción)
                            decImpuesto += (obj.DocumentoRelacionado.Impuesto * decProporción)
                        Next

                        .SubTotal = decSubTotal
                        .Impuesto = decImpuesto
                    Else
                        ' Other types keep the full amount as balance, due after the supplier's
                        ' credit days; e.g. 30 credit days move the due date 30 days past
                        ' `ctrFecha`. The date is stored as text formatted with
                        ' `Constantes.FormatoFecha`.
                        .Saldo = ctrImporte.Value
                        .FechaDeVencimiento = Format(DateAdd(DateInterval.Day, .Proveedor.DíasDeCrédito, ctrFecha.Value), Constantes.FormatoFecha)
                    End If

                    ' The new document is not linked to another module's document: empty reference
                    ' module and folio, type -1.
                    .ReferenciaMódulo = Constantes.Ninguno
                    .ReferenciaTipo = -1
                    .ReferenciaFolio = Constantes.Ninguno
                    .Aplicaciones = objAplicaciones
                End With

                Dim objParams As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}

                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objParams)
            Case sender Is ctrCancelar
                ' When the form is shown as a dialog, setting `DialogResult` starts closing it, so
                ' `DatabaseClosing`'s step-back rules apply.
                DialogResult = DialogResult.Cancel
            Case sender Is ctrToolItemDelete
                ' Se generó la petición de cancelación del registro, se pide confirmación
                ' para continuar
                If ShowCancelarRegistro(Me).Resultado = DialogResult.Yes Then
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Refresh()
                    Dim objParams As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación}

                    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objParams)
                End If
        End Select
    End Sub
#End Region

#Region "BackgroundWorker"
    ''' <summary>
    ''' Runs on the worker thread for every operation. Query results are returned in
    ''' `objParams.Resultado`. Exceptions are caught and stored in the same object rather than
    ''' rethrown, so `RunWorkerCompleted` always reads `e.Result`.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' Primera Inicialización del Background
        Dim objParams As BackgroundWorker.Argumentos = DirectCast(e.Argument, BackgroundWorker.Argumentos)

        Try
            ' Evaluación de la búsqueda que se va a realizar
            Select Case objParams.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    objConfiguraciónMovimientos = New Database.Módulos.Compras.Configuración.Movimientos.Colección
                    Dim strCajas As String = Constantes.Ninguno

                    ' Collects the indices from 5 to 30 that appear in the user's special actions
                    ' wrapped in the `ValueNegrita` and `FinNegrita` markers. For example, 7 and
                    ' 12 authorized give the start resource with "7", then the next resource with
                    ' "12". With none found, `NingúnMovimiento` is used.
                    For intIndex As Integer = intLimiteDeDescuentoAutorizado To 30
                        ' Verifica que el movimiento esté autorizado al usuario que ha iniciado la sesión
                        If AccionesEspeciales.Contains(Constantes.ValueNegrita & CStr(intIndex) & Constantes.FinNegrita) Then
                            If (strCajas = Constantes.Ninguno) Then
                                strCajas = My.Resources.Movimientos_TipoMovimientoInicio & CStr(intIndex)
                            Else
                                strCajas &= My.Resources.Movimientos_TipoMovimientoNext & CStr(intIndex)
                            End If
                        End If
                    Next

                    If (strCajas = Constantes.Ninguno) Then
                        strCajas = Database.Módulos.Compras.Configuración.Movimientos.Colección.NingúnMovimiento
                    End If

                    Dim clmCajas As Database.Módulos.Compras.Configuración.Movimientos.Colección = objConfiguraciónMovimientos

                    With clmCajas
                        ' The filter joins resource text with the lower limit and the authorized
                        ' list, and the order comes from a resource. An empty result makes the
                        ' completed handler close the form.
                        .FillRecords(New Core.Database.Parámetros With {
                            .Where = My.Resources.Movimientos_Where_CarcadoDeMovimientos1 & CStr(intLimiteDeDescuentoAutorizado) & My.Resources.Movimientos_Where_CarcadoDeMovimientos2 & strCajas & My.Resources.Movimientos_Where_CarcadoDeMovimientos3,
                            .OrderBy = My.Resources.Movimientos_OrderByCargadoDeMovimientos
                        })
                    End With
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    objRegistro.AddRecord()
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.CancelRecord()
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    If ctrFolio.Text.Length <> 0 Then
                        ' Left-pads the folio with `Constantes.Cero` to `MaxLength`; e.g. "45"
                        ' with `MaxLength` 6 becomes "000045". The change is made through `Invoke`
                        ' on the UI thread, and the padded text is what the query and the
                        ' exact-match test use.
                        Me.Invoke(New MethodInvoker(Sub() ctrFolio.Text = Microsoft.VisualBasic.Right(New String(Constantes.Cero, ctrFolio.MaxLength) & ctrFolio.Text.Trim, ctrFolio.MaxLength)))

                        ' Recoger el valor buscado por el search y enviarlo para su procesamiento
                        objParams.Resultado = New Database.Módulos.Compras.Documentos.Colección
                        ' The typed folio is escaped with `MySqlHelper.EscapeString` before being
                        ' joined into the filter, together with the type code and the working
                        ' branch code.
                        objParams.Resultado.FillRecords(New Core.Database.Parámetros With {
                                                       .Where = My.Resources.Movimientos_Where_SearchFolio & ctrTipo.SelectedItem.Código &
                                                                My.Resources.Movimientos_Where_SearchFolio2 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrFolio.Text) &
                                                                My.Resources.Movimientos_Where_SearchFolio3 & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código &
                                                                My.Resources.Movimientos_Where_SearchFolio4
                                                       })
                    End If
                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' Returns the next code for the selected type. An empty result is replaced by
                    ' a default folio in the completed handler.
                    objParams.Resultado = Database.Módulos.Compras.Documentos.Registro.GetSiguienteCódigo(ctrTipo.SelectedItem.Código)
                Case BackgroundWorker.OperacionesEnum.GetProveedor
                    objParams.Resultado = New Database.Módulos.Compras.Proveedores.Colección
                    ' The escaped supplier text is placed twice in the filter. The completed
                    ' handler then looks for one row whose code equals the text exactly.
                    objParams.Resultado.FillRecords(New Core.Database.Parámetros With {
                                        .Where = My.Resources.Movimientos_Where_SearchProveedor1 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrProveedor.Text) & My.Resources.Movimientos_Where_SearchProveedor2 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrProveedor.Text) & My.Resources.Movimientos_Where_SearchProveedor3,
                                        .OrderBy = My.Resources.Movimientos_OrderBySearchProveedor
                                        })
            End Select

            ' En caso de ser necesario retornar información adicional, lo asignamos al result
            ' a retornar
            objParams.OperaciónCorrecta = True
            e.Result = objParams
        Catch ex As Exception
            objParams.Excepción = ex
            objParams.HasExcepción = True
            objParams.OperaciónCorrecta = False
            e.Result = objParams
        End Try
    End Sub

    ''' <summary>
    ''' Back on the UI thread, unlocks the form and continues according to the operation: on success
    ''' each branch sets the next state, and on failure the error is shown.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Recoger el valor asignado y enviado como resultado por el método
        ' que se esta ejecutando
        Dim objParams As BackgroundWorker.Argumentos = DirectCast(e.Result, BackgroundWorker.Argumentos)

        ' Valida que la operación se haya realizado de forma correcta
        If (objParams.OperaciónCorrecta) Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            ' Evaluamos el resultado del proceso para determinar que acción ejecutar
            Select Case objParams.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' With no authorized movement types the user is told, `DatabaseAcción` is
                    ' reset and the form closes. The state is still `Consultando`, so
                    ' `DatabaseClosing` does not block it.
                    If objConfiguraciónMovimientos.Count = 0 Then
                        ChangeNotificación(Constantes.MensajeListo)
                        Cursor = Cursors.Default
                        ShowSinMovimientosAutorizados(Me)
                        DatabaseAcción = DatabaseAcciónEnum.Inicio
                        Close()
                        Exit Sub
                    End If

                    ctrTipo.DisplayMember = My.Resources.Movimientos_ctrTipo_Value
                    ctrTipo.ValueMember = My.Resources.Movimientos_ctrTipo_DisplayMember
                    ctrTipo.DataSource = objConfiguraciónMovimientos

                    ' Type selection starts only when the requested `DatabaseAcción` is one the
                    ' user is permitted. Otherwise the form stays in `Consultando` with every
                    ' input disabled.
                    If ((CanAddNew AndAlso DatabaseAcción = DatabaseAcciónEnum.Agregando) OrElse
                        (CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Editando) OrElse
                        (CanDelete AndAlso DatabaseAcción = DatabaseAcciónEnum.Eliminando)) Then
                        DatabaseAccionChanged()
                        FormularioAcción = FormularioAcciónEnum.Agregando
                        InicializarControles()
                        Modificado = False
                        ctrTipo.Focus()
                    End If

                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' A non-empty next folio is used as returned. Otherwise the folio becomes
                    ' `MaxLength - 1` copies of `Constantes.Cero` followed by `Constantes.Uno`,
                    ' e.g. five `Cero` characters then `Uno` for `MaxLength` 6. Both paths
                    ' continue to supplier entry.
                    If (objParams.Resultado.ToString.Length > 0) Then
                        ctrFolio.Text = objParams.Resultado.ToString
                        ctrFolio.Focus()
                        FormularioAcción = FormularioAcciónEnum.Eliminando
                        InicializarControles()
                        ChangeNotificación(Constantes.MensajeListo)
                        Cursor = Cursors.Default
                        ctrProveedor.Focus()
                    Else
                        ctrFolio.Text = New String(Constantes.Cero, ctrFolio.MaxLength - 1) & Constantes.Uno
                        ctrFolio.Focus()
                        FormularioAcción = FormularioAcciónEnum.Eliminando
                        InicializarControles()
                        ChangeNotificación(Constantes.MensajeListo)
                        Cursor = Cursors.Default
                        ctrProveedor.Focus()
                    End If
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' A type code other than 0 prints the saved document. The report query is
                    ' filtered by branch, type and escaped folio, and the form's report is started
                    ' with the second argument omitted.
                    If ctrTipo.SelectedItem.Código <> 0 Then
                        ChangeNotificación(Constantes.MensajeGenerandoReporte)
                        ' Carga de variables locales y del formulario
                        Dim params As New ZenriTor.Core.Database.Parámetros

                        params.Where = My.Resources.Movimientos_Where_Reporte1 & objRegistro.Sucursal.Código & My.Resources.Movimientos_Where_Reporte2 & CStr(objRegistro.Tipo.Código) & My.Resources.Movimientos_Where_Reporte3 & MySql.Data.MySqlClient.MySqlHelper.EscapeString(objRegistro.Folio) & My.Resources.Movimientos_Where_Reporte4
                        params.OrderBy = My.Resources.Movimientos_Orderby_Reporte

                        Dim strEjecución As String = Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(params)

                        Módulos.Reportes.IniciaReporte(Int(ctrTipo.SelectedItem.Código), , Me, strEjecución)
                    End If

                    ' After saving, the form returns to folio entry with the same movement type
                    ' still selected, ready for the next document.
                    FormularioAcción = FormularioAcciónEnum.BúsquedaDinámica
                    InicializarControles()
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                    ctrFolio.Focus()
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    FormularioAcción = FormularioAcciónEnum.BúsquedaDinámica
                    InicializarControles()
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                    ctrFolio.Focus()
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    ' The document is shown only when exactly one row comes back and its folio
                    ' equals the padded text, e.g. "000045"; any other result clears the folio for
                    ' a new entry.
                    If (objParams.Resultado IsNot Nothing) AndAlso (objParams.Resultado.Rows_Count = 1) AndAlso (objParams.Resultado(0).Folio = ctrFolio.Text) Then
                        objRegistro = CType(objParams.Resultado(0), Database.Módulos.Compras.Documentos.Registro)
                        FormularioAcción = FormularioAcciónEnum.Búsqueda
                        InicializarControles()
                        ctrCancelar.Focus()
                    Else
                        ctrFolio.Text = Constantes.Ninguno
                        ctrFolio.Focus()
                    End If
                Case BackgroundWorker.OperacionesEnum.GetProveedor
                    ' An exact single match by code selects the supplier and moves to
                    ' `PreEliminación`. Otherwise the rows are offered in the box's candidate list
                    ' with columns `Código` (100) and `NombreFiscal` (300).
                    If ctrProveedor.Text.Length > 0 Then
                        If (objParams.Resultado IsNot Nothing) AndAlso (objParams.Resultado.Rows_Count = 1) AndAlso (objParams.Resultado(0).Código = ctrProveedor.Text) Then
                            ctrProveedor.RegistroSeleccionado = objParams.Resultado(0)
                            SearchTextBoxClick(ctrProveedor, ctrProveedor.RegistroSeleccionado)
                        Else
                            ctrProveedor.BuscandoRegistro(objParams.Resultado, New String() {"Código", "NombreFiscal"}, New Integer() {100, 300})
                        End If
                    Else
                        ' With an empty supplier box, any returned rows are still offered as
                        ' candidates.
                        If (objParams.Resultado IsNot Nothing) Then
                            ctrProveedor.BuscandoRegistro(objParams.Resultado, New String() {"Código", "NombreFiscal"}, New Integer() {100, 300})
                        End If
                    End If
            End Select
        Else
            ' DoWork sets HasExcepción whenever OperaciónCorrecta is False, so both branches
            ' restore progress, controls and cursor, and the error is shown to the user.
            If objParams.HasExcepción Then
                If (TypeOf (objParams.Excepción) Is MySql.Data.MySqlClient.MySqlException) Then
                    ChangeNotificación(Constantes.MensajeListo)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default

                    ' En caso de presentarse un error de MySql, se le presenta al usuario el
                    ' error ocurrido antes de continuar
                    ShowErrorMessage(CType(objParams.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
                Else
                    ChangeNotificación(Constantes.MensajeListo)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Cursor = Cursors.Default
                    ShowErrorMessage(objParams.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If
        End If

        ' Checked after both the success and failure paths: a `CancelarOperación` result resets
        ' `DatabaseAcción` and closes the form.
        If objParams.Operación = BackgroundWorker.OperacionesEnum.CancelarOperación Then
            DatabaseAcción = DatabaseAcciónEnum.Inicio
            Close()
        End If
    End Sub

#End Region
End Class
End Namespace
