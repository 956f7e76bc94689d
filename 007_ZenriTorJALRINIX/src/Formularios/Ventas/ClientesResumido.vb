' Runs a modal form that creates, edits or deletes short customer records holding a code, a fiscal
' name and two phone numbers. Two states drive it: FormularioAcción picks which controls and
' toolbar buttons are live through GetEstado, and DatabaseAcción decides whether the code box asks
' for a new folio or searches existing customers. DatabaseAcción is chosen in Form_Shown from the
' permission flags. Every database call goes through ctrBackgroundWorker: the UI fills an
' Argumentos with an Operación, DoWork runs it and stores either the result or the exception, and
' RunWorkerCompleted moves the form to its next state. The Parámetros, Tipos, Giros and
' RégimenFiscal records loaded once when the form opens are attached to each new customer, and
' when the owner is the point-of-sale Documentos form a saved customer is passed back to it and
' the form closes.
Imports ZenriTor.JALRINIX.Módulos
Imports VentasDatos = ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports SatDatos = ZenriTor.JALRINIX.Database.Módulos.Sat

Namespace Formularios.Ventas
Public Class ClientesResumido
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Propiedades "
    ''' <summary>
    ''' Customer being shown, edited or deleted. Nothing means no record is selected. EstadoInicial
    ''' clears it, the Save handler creates a new one when it is Nothing, and DoWork reads it for
    ''' AddRecord, UpdateRecord and DeleteRecord, so it must be set before those operations start.
    ''' </summary>
    Public WithEvents objRegistro As VentasDatos.Clientes.Registro
#End Region


#Region " Declarations "
    ''' <summary>
    ''' Parámetros del Módulo.
    ''' </summary>
    ''' <remarks></remarks>
    Private objRegistroConfiguraciónParámetros As VentasDatos.Configuración.Parámetros.Registro
    ''' <summary>
    ''' Filled by the CargandoInformación operation and assigned to each new customer on save. It
    ''' stays Nothing until that load finishes.
    ''' </summary>
    Private objRegistroConfiguraciónTipos As VentasDatos.Configuración.Tipos.Registro
    ''' <summary>
    ''' Loaded and used the same way as objRegistroConfiguraciónTipos: filled on open and copied
    ''' into new customers only.
    ''' </summary>
    Private objRegistroConfiguraciónGiros As VentasDatos.Configuración.Giros.Registro
    ''' <summary>
    ''' Loaded on open together with the configuration records and assigned as the RégimenFiscal of
    ''' new customers.
    ''' </summary>
    Private objRegistroCaracterísticaRégimenFiscal As SatDatos.RégimenFiscal.Registro
    ''' <summary>
    ''' Takes the Comentarios of the record shown in MostrandoRegistro and is cleared in
    ''' EstadoInicial.
    ''' </summary>
    Private mstrComentarioAnterior As String = ""
    ''' <summary>
    ''' Colour read from ctrCódigo's style in the constructor, or Nothing when the style lacks that
    ''' attribute. GetCurrentDatabase reuses it each time it recolours the search icon.
    ''' </summary>
    Private mColorAcciónMenúBuscar As Object = Nothing
    ''' <summary>
    ''' Reset to empty whenever the form returns to EstadoInicial.
    ''' </summary>
    Private mstrCódigoAnterior As String = ""
#End Region

#Region " Construction "
    ''' <summary>
    ''' InitializeComponent has to run first, because the controls touched below, and by
    ''' InicializaControles, are created there.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializar los controles en el formulario.
        Call MyBase.InicializaControles()
        '
        Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.bullet_zoom, 12, 12)
        ' Reads the custom-button colour from the style assigned to ctrCódigo so the search icon
        ' matches that style.
        Me.mColorAcciónMenúBuscar = Me.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrCódigo), Constantes.ButtonCustomImageColor)
        ' The resized icon is recoloured only when the style supplied a colour; otherwise the
        ' plain 12x12 image stays.
        If Not Me.mColorAcciónMenúBuscar Is Nothing Then Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(Constantes.Cero, Constantes.Cero, Constantes.Cero, Constantes.Cero), Color.FromArgb(255, 255, 255, 255), Me.mColorAcciónMenúBuscar, True)
        '
        Me.ctrTeléfono1.AutoValidar = VariablesGlobales.EstructuraGlobal.Parámetros.ValidarClavesLada
        ' Both phone boxes check area codes only when the global ValidarClavesLada parameter is
        ' on. A failed check raises ErrorClaveLada, which the handler further down turns into a
        ' message.
        Me.ctrTeléfono2.AutoValidar = VariablesGlobales.EstructuraGlobal.Parámetros.ValidarClavesLada
    End Sub

    Private Sub Form_Load(ByVal sender As Object,
                          ByVal e As System.EventArgs) Handles Me.Load
        ' The wait cursor stays until a RunWorkerCompleted branch restores Cursors.Default.
        Me.Cursor = Cursors.WaitCursor
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' A permission is granted when the user's action parameters for ClaveAutorizada do not
        ' contain the matching constant, so the presence of the parameter disables the action. The
        ' same test is used for edit and delete.
        Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        '
        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete
        '
        Call Me.ControlesABloquear.Add(Me.ctrToolBar)
        Call Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Call Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        '
        Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial
        '
        Call Me.GetEstado()
        '
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Form_Shown(ByVal sender As Object,
                           ByVal e As System.EventArgs) Handles Me.Shown
        ' Chooses the action the form will serve. From Inicial it takes the first permitted of
        ' add, edit and delete. When a caller preset an action, the form resets to Inicial, keeps
        ' the requested action if it is allowed, and otherwise falls back in a fixed order. For
        ' example, a preset of Cambios with CanEdit false and CanDelete true ends as Eliminar.
        ' With no permission at all it stays Inicial.
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Inicial
                '**Formulario Modal**'
                Select Case True
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Cambios
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
                '**Formulario Modal**'
            Case DatabaseAcciónEnum.Nuevo
                '**Formulario Modal**'
                Me.DatabaseAcción = DatabaseAcciónEnum.Inicial
                '
                Select Case True
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Cambios
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
                '**Formulario Modal**'
            Case DatabaseAcciónEnum.Cambios
                '**Formulario Modal**'
                Me.DatabaseAcción = DatabaseAcciónEnum.Inicial
                '
                Select Case True
                    ' From a preset of Cambios the fallback order is delete, then add.
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Cambios
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo
                End Select
                '**Formulario Modal**'
            Case DatabaseAcciónEnum.Eliminar
                '**Formulario Modal**'
                Me.DatabaseAcción = DatabaseAcciónEnum.Inicial
                '
                Select Case True
                    ' From a preset of Eliminar the fallback order is add, then edit.
                    Case Me.CanDelete
                        Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case Me.CanAddNew
                        Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo
                    Case Me.CanEdit
                        Me.DatabaseAcción = DatabaseAcciónEnum.Cambios
                End Select
                '**Formulario Modal**'
            Case DatabaseAcciónEnum.SeleccionandoDocumento
        End Select
        '
        Call Me.BloquearControles(True)
        '
        Call Me.ChangeProgresoControl(True, True)
        ' Controls stay locked until RunWorkerCompleted handles CargandoInformación, which unlocks
        ' them and sets up the list state.
        Call Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        '
        Me.Refresh()
        '
        Dim argumentos As New Clases.BackgroundWorker.Argumentos With {
                .Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        '
        If Not Me.ctrBackgroundWorker.IsBusy Then Call Me.ctrBackgroundWorker.RunWorkerAsync(argumentos)
    End Sub

    Private Sub Form_KeyPress(sender As Object,
                              ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is turned into field navigation instead of its default behaviour.
        If e.KeyChar() = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                ' On the code box the case matches and does nothing, so Enter is swallowed there.
                Case Me.ActiveControl Is Me.ctrCódigo
                Case Me.ActiveControl Is Me.ctrNombreFiscal
                    'Seleccionar el Siguiente Control
                    Call Me.ProcessTabKey(True)
                    Exit Sub
                Case Me.ActiveControl Is Me.ctrTeléfono1.MaskedTextBox
                    'Seleccionar el Siguiente Control
                    Call Me.ProcessTabKey(True)
                    Exit Sub
                ' Enter on the second phone goes back to ctrNombreFiscal rather than tabbing
                ' onward, so focus cycles among the editable fields.
                Case Me.ActiveControl Is Me.ctrTeléfono2.MaskedTextBox
                    'Seleccionar el Siguiente Control
                    Call Me.ctrNombreFiscal.Focus()
                    Exit Sub
            End Select
        End If
    End Sub

    Private Sub Form_KeyDown(ByVal sender As System.Object,
                             ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                'Desactiva el comportamiento normal de la [F6] para este control.
                e.Handled = True
                ' SuppressKeyPress also keeps F6 from producing a KeyPress event.
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Closing also works as cancelling the current record. While a record is shown or being
    ''' edited, the first close returns the form to the code search, and only a close from the list
    ''' state, or with DatabaseAcción at Inicial, goes through.
    ''' </summary>
    Private Sub Form_Closing(sender As Object,
                             e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '
        If Me.ctrBackgroundWorker.IsBusy Then
            ' The close is refused while the worker runs, so RunWorkerCompleted still finds the
            ' form and its controls when it fires.
            e.Cancel = True
            '
        ElseIf Not Me.DatabaseAcción = DatabaseAcciónEnum.Inicial Then
            '
            If Me.Modificado Then
                ' The unsaved-changes prompt appears only when leaving a record, not from the list
                ' state. Any answer except Yes keeps the form open and the record intact.
                If Not Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista Then
                    If Not Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeCerrando, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado = System.Windows.Forms.DialogResult.Yes Then
                        e.Cancel = True
                        '
                        Exit Sub
                    End If
                End If
            End If
            '
            If Not Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista Then
                ' EstadoInicial clears the fields and the record, and MostrandoLista then
                ' re-enables the code box. Cancelling the close keeps the form open for the next
                ' customer.
                Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial
                Me.GetEstado()
                Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista
                Me.GetEstado()
                '
                Me.ctrCódigo.Focus()
                '
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

#Region "Get Estado"
    ''' <summary>
    ''' Asigna el estado en el cual se encuentran los controles en el formulario.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetEstado()
        ' The arguments to GetToolbarButtonsState are, in order: Save, Cancel, New, Edit, Delete,
        ' Search and Print. In every branch, Modificado is reset after the ctrCódigo_TextChanged
        ' call, because that handler sets it to True.
        Select Case Me.FormularioAcción
            Case FormularioAcciónEnum.EstadoInicial
                '
                Me.GetToolbarButtonsState(False, True, False, False, False, False, False)
                '
                Me.objRegistro = Nothing
                Me.mstrCódigoAnterior = Constantes.TextoVacío
                '
                Me.ctrCódigo.Enabled = False
                Me.ctrNombreFiscal.Enabled = False
                Me.ctrTeléfono1.Enabled = False
                Me.ctrTeléfono2.Enabled = False
                '
                Me.ctrCódigo.Text = Constantes.TextoVacío
                Me.ctrNombreFiscal.Text = Constantes.TextoVacío
                Me.ctrTeléfono1.Text = Constantes.TextoVacío
                Me.ctrTeléfono2.Text = Constantes.TextoVacío
                '
                Me.mstrComentarioAnterior = Constantes.TextoVacío
                '
                Call Me.ctrCódigo_TextChanged(Me.ctrCódigo, System.EventArgs.Empty)
                '
                Me.Modificado = False
                '
            Case FormularioAcciónEnum.MostrandoLista
                '
                Call Me.GetToolbarButtonsState(False,
                                               True,
                                               Me.CanAddNew,
                                               Me.CanEdit,
                                               Me.CanDelete,
                                               Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Cambios OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar),
                                               False)
                '
                Me.ctrCódigo.Enabled = True
                Me.ctrNombreFiscal.Enabled = False
                Me.ctrTeléfono1.Enabled = False
                Me.ctrTeléfono2.Enabled = False
                '
                Call Me.ctrCódigo_TextChanged(Me.ctrCódigo, System.EventArgs.Empty)
                '
                Me.Modificado = False
                '
            Case FormularioAcciónEnum.Editando
                '
                Call Me.GetToolbarButtonsState(Me.CanSave AndAlso Me.ctrNombreFiscal.Text.Trim().Length > Constantes.Cero,
                                               True, False, False, False, False, False)
                '
                Me.ctrCódigo.Enabled = False
                Me.ctrNombreFiscal.Enabled = True
                Me.ctrTeléfono1.Enabled = True
                Me.ctrTeléfono2.Enabled = True
                '
                Call Me.ctrCódigo_TextChanged(Me.ctrNombreFiscal, System.EventArgs.Empty)
                '
                Me.Modificado = False
                '
            Case FormularioAcciónEnum.MostrandoRegistro
                '
                Call Me.GetToolbarButtonsState(False, True, False, False, False, False, False)
                '
                Me.ctrCódigo.Enabled = False
                Me.ctrNombreFiscal.Enabled = False
                Me.ctrTeléfono1.Enabled = False
                Me.ctrTeléfono2.Enabled = False
                '
                With Me.objRegistro
                    ' Needs objRegistro to be set, and callers assign it before switching to this
                    ' state. Copying the values raises TextChanged for each box.
                    Me.ctrCódigo.Text = .Código
                    Me.ctrNombreFiscal.Text = .NombreFiscal
                    Me.ctrTeléfono1.Text = .Teléfono1
                    Me.ctrTeléfono2.Text = .Teléfono2
                    Me.mstrComentarioAnterior = .Comentarios
                End With
                '
                Call Me.ctrCódigo_TextChanged(Me.ctrCódigo, System.EventArgs.Empty)
                '
                Me.Modificado = False
        End Select
    End Sub
#End Region

#Region "Get Estado de Database"
    ''' <summary>
    ''' Asigna la imagen del botón de búsqueda según la acción de base de datos.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetCurrentDatabase() Handles Me.DatabaseActionChanged
        ' Runs on every DatabaseActionChanged and is also called explicitly after the initial
        ' load. Nuevo shows the bullet_zoom icon, while Cambios and Eliminar show the magnifier,
        ' each resized to 12x12 and recoloured with the style colour. Inicial leaves the icon as
        ' it was.
        Select Case Me.DatabaseAcción
            Case DatabaseAcciónEnum.Nuevo
                '
                Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.bullet_zoom, 12, 12), Color.FromArgb(Constantes.Cero, Constantes.Cero, Constantes.Cero, Constantes.Cero), Color.FromArgb(255, 255, 255, 255), Me.mColorAcciónMenúBuscar, True)
            Case DatabaseAcciónEnum.Cambios
                '
                Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.magnifier, 12, 12), Color.FromArgb(Constantes.Cero, Constantes.Cero, Constantes.Cero, Constantes.Cero), Color.FromArgb(255, 255, 255, 255), Me.mColorAcciónMenúBuscar, True)
            Case DatabaseAcciónEnum.Eliminar
                '
                Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.magnifier, 12, 12), Color.FromArgb(Constantes.Cero, Constantes.Cero, Constantes.Cero, Constantes.Cero), Color.FromArgb(255, 255, 255, 255), Me.mColorAcciónMenúBuscar, True)
        End Select
    End Sub
#End Region

#Region "Buscar"
    Private Sub Form_ToolBarItemActionChange(ByVal e As String) Handles Me.ToolBarItemActionChange
    End Sub

    Private Sub GetToolbarButtonsState(Optional ByVal GuardarEnabled As Boolean = True,
                                       Optional ByVal CancelarEnabled As Boolean = True,
                                       Optional ByVal NuevoEnabled As Boolean = True,
                                       Optional ByVal EditarEnabled As Boolean = True,
                                       Optional ByVal EliminarEnabled As Boolean = True,
                                       Optional ByVal BuscarEnabled As Boolean = True,
                                       Optional ByVal ImprimirEnabled As Boolean = True)
        Me.ctrToolItemSave.Enabled = GuardarEnabled
        ' The Save button on the button bar always mirrors the toolbar Save item, and the same
        ' holds for Cancel and Close.
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        '
        Me.ctrToolItemClose.Enabled = CancelarEnabled
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        '
        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, NuevoEnabled)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, EditarEnabled)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, EliminarEnabled)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, BuscarEnabled)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, ImprimirEnabled)
    End Sub
#End Region

#Region "Búsqueda por Código de Registros"
    Private Sub ctrTeléfono_ErrorClaveLada(ByVal sender As Object) Handles ctrTeléfono1.ErrorClaveLada, ctrTeléfono2.ErrorClaveLada
        ' Raised by either phone box when automatic area-code validation rejects the number.
        Call Mensajes.ShowClaveLadaNoLocalizada(Me, 0)
    End Sub

    Private Sub ctrCódigoBuscandoRegistro(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección
        ' Shows the waiting-for-selection notice while the code box's pick list is open.
        Call Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>
    ''' Common path after a customer is chosen, whether from the search dialog, an exact code match
    ''' or the code box's pick list. Under Cambios and Eliminar the record is first shown read-only
    ''' and then checked by IsRegistroEspecial. A special record sends the form back to the list.
    ''' Otherwise Cambios moves to editing and Eliminar asks for confirmation.
    ''' </summary>
    Private Sub ctrCódigoRegistroChanged(ByVal sender As Object,
                                         ByVal objRegistro As Object) Handles ctrCódigo.RegistroChanged
        ' Only selections coming from the code box are handled.
        If sender Is Me.ctrCódigo Then
            Me.objRegistro = objRegistro
            '
            If Me.objRegistro Is Nothing Then
                ' A cleared selection resets the notice and returns focus to the code box if it
                ' can take it.
                Call Me.ChangeNotificación(Constantes.MensajeInicial)
                '
                If Me.ctrCódigo.Enabled Then Call Me.ctrCódigo.Focus()
                '
            Else
                'Verificar si el Cliente es Especial.
                Select Case Me.DatabaseAcción
                    Case DatabaseAcciónEnum.Cambios
                        Me.FormularioAcción = FormularioAcciónEnum.MostrandoRegistro : Call Me.GetEstado()
                        ' The DirectCast throws if the control hands over anything other than a
                        ' Clientes.Registro.
                        Me.objRegistro = DirectCast(objRegistro, VentasDatos.Clientes.Registro)
                        If RegistrosEspeciales.IsRegistroEspecial(Me.objRegistro, Me) Then
                            Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                            Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                            '
                            Call Me.ctrCódigo.Focus()
                        Else
                            ' Ordinary customers become editable, and focus jumps to the fiscal
                            ' name because the code is now locked.
                            Me.FormularioAcción = FormularioAcciónEnum.Editando : Call Me.GetEstado()
                            '
                            Call Me.ctrNombreFiscal.Focus()
                        End If
                    Case DatabaseAcciónEnum.Eliminar
                        Me.FormularioAcción = FormularioAcciónEnum.MostrandoRegistro : Call Me.GetEstado()
                        Me.objRegistro = DirectCast(objRegistro, VentasDatos.Clientes.Registro)
                        If RegistrosEspeciales.IsRegistroEspecial(Me.objRegistro, Me) Then
                            Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                            Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                            '
                            Call Me.ctrCódigo.Focus()
                        Else
                            ' Deletion runs only after a Yes in the confirmation. The worker's
                            ' EliminandoInformación calls DeleteRecord on objRegistro.
                            If Mensajes.ShowEliminarRegistro(Me.objRegistro, Me, 0).Resultado = System.Windows.Forms.DialogResult.Yes Then
                                Call Me.BloquearControles(True)
                                '
                                Call Me.ChangeProgresoControl(True, True)
                                Call Me.ChangeNotificación(Constantes.MensajeEliminandoInformación)
                                '
                                Me.Refresh()
                                '
                                Dim argumentos As New Clases.BackgroundWorker.Argumentos With {
                                        .Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}
                                '
                                If Not Me.ctrBackgroundWorker.IsBusy Then Call Me.ctrBackgroundWorker.RunWorkerAsync(argumentos)
                            Else
                                ' On No, the control's selection is cleared before the form is
                                ' reset, so the rejected customer is not kept as the selected
                                ' record.
                                Me.ctrCódigo.RegistroSeleccionado = Nothing
                                '
                                Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                                Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                                '
                                Call Me.ctrCódigo.Focus()
                            End If
                        End If
                End Select
            End If
        End If
    End Sub

    Private Sub ctrCódigoIniciarBúsqueda(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda
        ' A search request raised by the code box goes down the same path as clicking its button.
        If sender Is Me.ctrCódigo Then
            Call Me.ctrCódigo.PerformButtonCustomClick()
        End If
    End Sub

    Private Sub ctrCódigo_ButtonCustomClick(ByVal sender As Object,
                                            ByVal e As System.EventArgs) Handles ctrCódigo.ButtonCustomClick
        ' The sender's Parent is read late-bound, so the sender must expose a Parent with
        ' ModificarEstadoDeControles. When that flag is off, the click is ignored.
        If Not sender.Parent.ModificarEstadoDeControles Then Exit Sub
        '
        If Me.DatabaseAcción <> DatabaseAcciónEnum.Nuevo AndAlso Me.ctrCódigo.Text.Trim().Length = Constantes.Cero Then
            ' An empty code outside Nuevo opens the modal search dialog synchronously, without the
            ' worker. A picked customer is stored on the control and sent through
            ' ctrCódigoRegistroChanged like a typed code.
            Me.objRegistro = Búsquedas.BuscarRegistro(Me,
                                                      Módulos.Aplicaciones.AplicacionesEnum.VENCLI,
                                                      ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Distinct,
                                                      "",
                                                      0,
                                                      Constantes.TextoVacío,
                                                      False)
            If Me.objRegistro IsNot Nothing Then
                Me.ctrCódigo.RegistroSeleccionado = Me.objRegistro
                Call Me.ctrCódigoRegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                Call Me.ctrCódigo_TextChanged(sender, System.EventArgs.Empty)
            End If
        Else
            ' Every other case is handled by the worker, which keeps the form locked until
            ' RunWorkerCompleted.
            Call Me.BloquearControles(True)
            '
            Call Me.ChangeProgresoControl(True, True)
            Call Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
            '
            Me.Refresh()
            '
            Dim argumentos As Clases.BackgroundWorker.Argumentos = Nothing
            If sender Is Me.ctrCódigo Then
                ' Nuevo with an empty code asks for the next folio. Any typed code runs
                ' GetRegistro: under Nuevo it checks for a duplicate, and under Cambios or
                ' Eliminar it searches. For example, Nuevo with a typed code already in use runs
                ' GetRegistro, finds a row, and shows the already-exists message.
                If Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo AndAlso Me.ctrCódigo.Text.Length = Constantes.Cero Then
                    argumentos = New Clases.BackgroundWorker.Argumentos With {
                            .Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                Else
                    argumentos = New Clases.BackgroundWorker.Argumentos With {
                            .Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                End If
            End If
            '
            If argumentos IsNot Nothing AndAlso Not Me.ctrBackgroundWorker.IsBusy Then Call Me.ctrBackgroundWorker.RunWorkerAsync(argumentos)
        End If
    End Sub
#End Region

#Region "ctrButtonBar"
    ''' <summary>
    ''' Guarda el registro capturado o cancela el formulario, según el botón presionado.
    ''' </summary>
    ''' <param name="sender">Control que genera el evento.</param>
    ''' <param name="e">Argumentos del evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrButtonsBar_Click(ByVal sender As Object,
                                    ByVal e As System.EventArgs) Handles ctrCancelar.Click,
                                                                         ctrGuardar.Click
        ' CausesValidation is read late-bound on the sender, and a button with it turned off does
        ' nothing here.
        If Not sender.CausesValidation Then Exit Sub
        '
        Select Case True
            Case sender Is Me.ctrGuardar
                ' The controls are locked before objRegistro is changed, so nothing can be edited
                ' between copying the values and saving.
                Call Me.BloquearControles(True)
                '
                Call Me.ChangeProgresoControl(True, True)
                Call Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                '
                Me.Refresh()
                '
                If Me.objRegistro Is Nothing Then
                    ' No selected record means a new customer, whose code is taken from the code
                    ' box.
                    Me.objRegistro = New VentasDatos.Clientes.Registro()
                    ' When the owner is the point-of-sale Documentos form under Nuevo, the code
                    ' box is overwritten with a freshly read next code right before saving. This
                    ' runs on the UI thread, not in the worker.
                    If Not Me.Owner Is Nothing AndAlso TypeOf (Me.Owner) Is ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos AndAlso
                       Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo Then
                        'Obtiene siguiente código.
                        Me.ctrCódigo.Text = VentasDatos.Clientes.Registro.GetSiguienteCódigo()
                    End If
                    ' Only new records take their code from the box. An existing record keeps its
                    ' own Código.
                    Me.objRegistro.Código = Me.ctrCódigo.Text.Trim()
                End If
                '
                With Me.objRegistro
                    ' Values are trimmed, so leading or trailing spaces are never stored.
                    .NombreFiscal = Me.ctrNombreFiscal.Text.Trim()
                    .Teléfono1 = Me.ctrTeléfono1.Text.Trim()
                    .Teléfono2 = Me.ctrTeléfono2.Text.Trim()
                    ' Tipo, Giro and RégimenFiscal are not typed by the user. A new customer takes
                    ' the records loaded by CargandoInformación when the form opened.
                    If Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo Then
                        .Tipo = Me.objRegistroConfiguraciónTipos
                        .Giro = Me.objRegistroConfiguraciónGiros
                        .RégimenFiscal = Me.objRegistroCaracterísticaRégimenFiscal
                    End If
                End With
                '
                Dim argumentos As New Clases.BackgroundWorker.Argumentos With {
                        .Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                '
                If Not Me.ctrBackgroundWorker.IsBusy Then Call Me.ctrBackgroundWorker.RunWorkerAsync(argumentos)
            Case sender Is Me.ctrCancelar
                ' On a modal form, setting DialogResult starts a close. That raises Form_Closing,
                ' which returns to the list instead of closing when a record is open.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Doubles each backslash and each single quote so typed text can sit inside a quoted SQL
    ''' literal. For example, O'Neil becomes O''Neil and a\b becomes a\\b. A null value throws.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs on the worker thread. Every operation stores its outcome in the same Argumentos
    ''' instance, and exceptions are caught into it instead of escaping, so RunWorkerCompleted reads
    ''' success or failure from argumentos rather than from e.Error.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As System.Object,
                                           ByVal e As System.ComponentModel.DoWorkEventArgs) _
                                           Handles ctrBackgroundWorker.DoWork
        '
        '**
        'Permite recibir los argumentos que dispararon en evento.
        Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
        '**
        Try
            'Realiza tareas relacionada con el Objeto Argument.
            Select Case argumentos.Operación
                ' Creates and fills the four records used later. Parámetros is filled without
                ' parameters, and the other three are filtered by fixed key strings.
                Case Is = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Me.objRegistroConfiguraciónParámetros = New VentasDatos.Configuración.Parámetros.Registro()
                    Me.objRegistroConfiguraciónTipos = New VentasDatos.Configuración.Tipos.Registro()
                    Me.objRegistroConfiguraciónGiros = New VentasDatos.Configuración.Giros.Registro()
                    Me.objRegistroCaracterísticaRégimenFiscal = New SatDatos.RégimenFiscal.Registro()

                    Me.objRegistroConfiguraciónParámetros.FillRecord(Nothing)
                    Me.objRegistroConfiguraciónTipos.FillRecord(New ZenriTor.Core.Database.Parámetros With {
                        .Where = "VENTIP"})
                    Me.objRegistroConfiguraciónGiros.FillRecord(New ZenriTor.Core.Database.Parámetros With {
                        .Where = "VENGIR"})
                    Me.objRegistroCaracterísticaRégimenFiscal.FillRecord(New ZenriTor.Core.Database.Parámetros With {
                        .Where = "VENRGF"})
                Case Is = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' Resultado carries the next code as returned. An empty value is handled in
                    ' RunWorkerCompleted.
                    argumentos.Resultado = VentasDatos.Clientes.Registro.GetSiguienteCódigo()

                Case Is = Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' Resultado is always a Clientes.Colección here, and RunWorkerCompleted
                    ' decides among a direct selection, a pick list or a message based on its
                    ' count.
                    If Me.ctrCódigo.Text.Length = Constantes.Cero Then
                        '
                        argumentos.Resultado = New VentasDatos.Clientes.Colección()
                        argumentos.Resultado.GetRecord()
                    Else
                        Select Case Me.DatabaseAcción
                            ' Under Nuevo the typed code is matched by equality on Código, and any
                            ' row found means the code is already taken.
                            Case Is = DatabaseAcciónEnum.Nuevo
                                argumentos.Resultado = New VentasDatos.Clientes.Colección()
                                argumentos.Resultado.GetRecord(New ZenriTor.Core.Database.Parámetros With {
                                    .Where = VentasDatos.Clientes.Registro._Fields.Código.ToString() &
                                         Constantes.AndEqual & TextoSql(ctrCódigo.Text) & Constantes.TextoComillaSimple
                                      })
                            ' Under other actions the typed text is matched as a pattern against
                            ' Código, NombreFiscal and NombreComercial, and results are sorted by
                            ' NombreFiscal and then NombreComercial.
                            Case Else
                                argumentos.Resultado = New VentasDatos.Clientes.Colección()
                                argumentos.Resultado.GetRecord(New ZenriTor.Core.Database.Parámetros With {
                                    .Where = VentasDatos.Clientes.Registro._Fields.Código.ToString() &
                                         Constantes.Like & TextoSql(ctrCódigo.Text) & Constantes.TextoComillaSimple &
                                         Constantes.AndLike & VentasDatos.Clientes.Registro._Fields.NombreFiscal.ToString() &
                                         Constantes.Like & TextoSql(ctrCódigo.Text) & Constantes.TextoComillaSimple &
                                         Constantes.AndLike & VentasDatos.Clientes.Registro._Fields.NombreComercial.ToString() &
                                         Constantes.Like & TextoSql(ctrCódigo.Text) & Constantes.TextoComillaSimple & Constantes.TextoParéntesisDer,
                                    .OrderBy = VentasDatos.Clientes.Registro._Fields.NombreFiscal.ToString & Constantes.Coma &
                                         VentasDatos.Clientes.Registro._Fields.NombreComercial.ToString})
                        End Select

                    End If
                ' Nuevo adds and Cambios updates. Any other action saves nothing yet still reports
                ' success.
                Case Is = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Select Case Me.DatabaseAcción
                        Case Is = DatabaseAcciónEnum.Nuevo
                            Me.objRegistro.AddRecord()
                            '
                        Case Is = DatabaseAcciónEnum.Cambios
                            Me.objRegistro.UpdateRecord()
                            '
                    End Select
                ' Deletes the customer confirmed in ctrCódigoRegistroChanged.
                Case Is = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    '
                    Me.objRegistro.DeleteRecord()
                ' No work is defined for this operation, so it completes successfully at once.
                Case Is = Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones
            End Select
            '
            'Proceso han terminado sin generar una Excepción. Terminación de Proceso
            argumentos.OperaciónCorrecta = True
            ' Both the success and failure paths set e.Result, so the cast in RunWorkerCompleted
            ' always receives an Argumentos.
            e.Result = argumentos
        Catch ex As Exception
            '
            'Se ha producido una Excepción. Terminación de Proceso.
            argumentos.Excepción = ex
            ' HasExcepción tells the completion handler that an error dialog is needed rather than
            ' a state change.
            argumentos.HasExcepción = True
            argumentos.OperaciónCorrecta = False
            '
            e.Result = argumentos
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object,
                                                       ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
                                                       Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Runs on the UI thread after DoWork, so every state change after background work happens
        ' here.
        Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        '
        If argumentos.OperaciónCorrecta Then
            '
            Me.Modificado = False
            '
            Call Me.ChangeProgresoControl(False, True)
            ' Each successful operation unlocks the controls first, and the branches below then
            ' choose the new state.
            Call Me.DesbloquearControles(True)
            '
            Select Case argumentos.Operación
                Case Is = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' When an action was granted, the form is reset, the search icon is set for
                    ' that action, and the code box opens in the list state. Without any
                    ' permission the code box stays disabled.
                    If Me.DatabaseAcción <> DatabaseAcciónEnum.Inicial Then
                        Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                        '
                        Call Me.GetCurrentDatabase()
                        '
                        Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                    Else
                        Me.ctrCódigo.Enabled = False
                    End If
                    Call Me.ChangeNotificación(Constantes.MensajeInicial)
                    '
                    Me.Cursor = Cursors.Default
                    '
                    If Not Me.Owner Is Nothing AndAlso TypeOf (Me.Owner) Is ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos _
                            AndAlso Me.CanAddNew AndAlso
                            Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo Then
                        'Obtiene siguiente código.
                        Me.ctrCódigo.Text = Constantes.TextoVacío
                        Me.ctrCódigo.PerformButtonCustomClick()
                    ElseIf Me.ctrCódigo.Enabled Then
                        Call Me.ctrCódigo.Focus()
                    End If
                    '
                    Exit Sub
                ' Nothing is done on completion of this operation.
                Case Is = Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                    '
                Case Is = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Mensaje.
                    If Not Me.Owner Is Nothing AndAlso TypeOf (Me.Owner) Is ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos Then
                        ' For the point-of-sale owner, the saved customer is handed to
                        ' AsignarCliente and the form closes. Setting MostrandoLista first makes
                        ' Form_Closing skip both the unsaved prompt and the reset, so the close
                        ' goes through.
                        If Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo OrElse
                           Me.DatabaseAcción = DatabaseAcciónEnum.Cambios Then
                            'Realizar Alguna Acción si se Proviene de Algún Formulario.
                            DirectCast(Me.Owner, ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Documentos).AsignarCliente(Me.objRegistro)
                            Call Me.ChangeNotificación(Constantes.MensajeInicial)
                            '
                            Me.Cursor = Cursors.Default
                            '
                            Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista
                            '
                            Call Me.Close()
                            '
                            Exit Sub
                        End If
                    End If
                    ' Outside that case the form goes back to an empty list state, ready for the
                    ' next customer.
                    Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                    Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                    '
                    Call Me.ChangeNotificación(Constantes.MensajeInicial)
                    '
                    Me.Cursor = Cursors.Default
                    '
                    Call Me.ctrCódigo.Focus()
                ' After a delete, the form likewise resets to the list state for another code.
                Case Is = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    '
                    Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                    Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                    '
                    Call Me.ChangeNotificación(Constantes.MensajeInicial)
                    '
                    Me.Cursor = Cursors.Default
                    '
                    Call Me.ctrCódigo.Focus()
                Case Is = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' A non-empty folio is shown in the locked code box and the form moves
                    ' straight to editing.
                    If argumentos.Resultado.ToString().Length > Constantes.Cero Then
                        Me.ctrCódigo.Text = argumentos.Resultado.ToString()
                        Call Me.ctrCódigo.Focus()
                        Me.FormularioAcción = FormularioAcciónEnum.Editando : Call Me.GetEstado()
                        Call Me.ChangeNotificación(Constantes.MensajeInicial)
                        '
                        Me.Cursor = Cursors.Default
                        '
                        Call Me.ctrNombreFiscal.Focus()
                    Else
                        ' With no folio available, the code box is filled with MaxLength - 1 zero
                        ' characters followed by TextoFolioConfiguraciónInválido. For example, a
                        ' MaxLength of 10 gives nine '0' characters and then that constant.
                        ' Editing still starts.
                        Me.ctrCódigo.Text = New String("0"c, Me.ctrCódigo.MaxLength - 1) & Constantes.TextoFolioConfiguraciónInválido
                        Call Me.ctrCódigo.Focus()
                        Me.FormularioAcción = FormularioAcciónEnum.Editando : Call Me.GetEstado()
                        Call Me.ChangeNotificación(Constantes.MensajeInicial)
                        '
                        Me.Cursor = Cursors.Default
                        '
                        Call Me.ctrNombreFiscal.Focus()
                    End If
                Case Is = Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case Me.DatabaseAcción
                        Case Is = DatabaseAcciónEnum.Nuevo
                            ' For Nuevo, an empty result means the typed code is free, so editing
                            ' begins. Any match shows the already-exists message and resets to the
                            ' list.
                            If argumentos.Resultado Is Nothing OrElse argumentos.Resultado.Count = Constantes.Cero Then
                                Me.FormularioAcción = FormularioAcciónEnum.Editando : Call Me.GetEstado()
                                Call Me.ChangeNotificación(Constantes.MensajeInicial)
                                '
                                Me.Cursor = Cursors.Default
                                '
                                Call Me.ctrNombreFiscal.Focus()
                            Else
                                Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)
                                Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                                Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                                Call Me.ChangeNotificación(Constantes.MensajeInicial)
                                '
                                Me.Cursor = Cursors.Default
                                '
                                Call Me.ctrCódigo.Focus()
                            End If
                        Case Is = DatabaseAcciónEnum.Cambios
                            ' For Cambios with a typed code, no match shows the does-not-exist
                            ' message, and a single row whose Código equals the text is selected
                            ' directly. Anything else opens the code box's pick list. For example,
                            ' typing 12 when both 12 and 120 match returns two rows and opens the
                            ' list.
                            If Me.ctrCódigo.Text.Length > Constantes.Cero Then
                                If argumentos.Resultado Is Nothing OrElse argumentos.Resultado.Count = Constantes.Cero Then
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                                    Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                                    Call Me.ChangeNotificación(Constantes.MensajeInicial)
                                    '
                                    Me.Cursor = Cursors.Default
                                    '
                                    Call Me.ctrCódigo.Focus()
                                ElseIf argumentos.Resultado IsNot Nothing AndAlso argumentos.Resultado.Count = 1 AndAlso argumentos.Resultado(Constantes.Cero).Código = Me.ctrCódigo.Text Then
                                    Me.ctrCódigo.RegistroSeleccionado = argumentos.Resultado(Constantes.Cero)
                                    Call Me.ctrCódigoRegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                Else
                                    Me.ctrCódigo.BuscandoClave(argumentos.Resultado,
                                                               New String() {"Código", "NombreComercial"},
                                                               New Integer() {100, 300})
                                End If
                            Else
                                ' With no code typed, a missing collection ends the branch without
                                ' opening the list.
                                If argumentos.Resultado Is Nothing Then Exit Select
                                'Realiza la búsqueda de la clave proporcionada.
                                'Trae todos los registros si no se proporcionó una clave.
                                Me.ctrCódigo.BuscandoClave(argumentos.Resultado,
                                                           New String() {"Código", "NombreComercial"},
                                                           New Integer() {100, 300})
                            End If
                        Case Is = DatabaseAcciónEnum.Eliminar
                            ' Same rules as Cambios, except that the pick list shows NombreFiscal
                            ' instead of NombreComercial.
                            If Me.ctrCódigo.Text.Length > Constantes.Cero Then
                                If argumentos.Resultado Is Nothing OrElse argumentos.Resultado.Count = Constantes.Cero Then
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.EstadoInicial : Call Me.GetEstado()
                                    Me.FormularioAcción = FormularioAcciónEnum.MostrandoLista : Call Me.GetEstado()
                                    Call Me.ChangeNotificación(Constantes.MensajeInicial)
                                    '
                                    Me.Cursor = Cursors.Default
                                    '
                                    Call Me.ctrCódigo.Focus()
                                ElseIf argumentos.Resultado IsNot Nothing AndAlso argumentos.Resultado.Count = 1 AndAlso argumentos.Resultado(Constantes.Cero).Código = Me.ctrCódigo.Text Then
                                    Me.ctrCódigo.RegistroSeleccionado = argumentos.Resultado(Constantes.Cero)
                                    Call Me.ctrCódigoRegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                Else
                                    Me.ctrCódigo.BuscandoClave(argumentos.Resultado,
                                                               New String() {"Código", "NombreFiscal"},
                                                               New Integer() {100, 300})
                                End If
                            Else
                                'Realiza la búsqueda de la clave proporcionada.
                                'Trae todos los registros si no se proporcionó una clave.
                                Me.ctrCódigo.BuscandoClave(argumentos.Resultado,
                                                           New String() {"Código", "NombreFiscal"},
                                                           New Integer() {100, 300})
                            End If
                    End Select
            End Select
        Else
            ' MySqlException and any other exception unlock the controls, restore the cursor
            ' and get an error dialog.
            If argumentos.HasExcepción Then
                'Verifica si la Excepción recibida es una MySqlException.
                If TypeOf (argumentos.Excepción) Is MySql.Data.MySqlClient.MySqlException Then
                    '
                    Call Me.ChangeNotificación(Constantes.MensajeInicial)
                    ' Both error branches reset the notice, the progress bar, the lock and the
                    ' cursor. A MySqlException gets the detailed dialog overload.
                    Call Me.ChangeProgresoControl(False, True)
                    Call Me.DesbloquearControles(True)
                    '
                    Me.Cursor = Cursors.Default
                    '
                    Mensajes.ShowErrorMessage(CType(argumentos.Excepción, MySql.Data.MySqlClient.MySqlException),
                                              Me,
                                              Constantes.MensajeErrorInesperado,
                                              True,
                                              MessageBoxButtons.OK,
                                              MessageBoxDefaultButton.Button1,
                                              False,
                                              ,
                                              True,
                                              Nothing,
                                              0)
                Else
                    ' Any other exception gets the shorter error dialog overload.
                    Call Me.ChangeProgresoControl(False, True)
                    Call Me.DesbloquearControles(True)
                    Call Me.ChangeNotificación(Constantes.MensajeInicial)
                    '
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(argumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If
        End If

        ' The successful CargandoInformación branch exits earlier, so this runs only when the
        ' initial load fails. Resetting DatabaseAcción to Inicial lets Form_Closing allow the
        ' close.
        If argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            '
            Me.DatabaseAcción = DatabaseAcciónEnum.Inicial
            '
            Call Me.Close()
        End If
    End Sub
#End Region

#Region "Clientes.Resumido"
    ''' <summary>
    ''' Shown on entering a text box: a character counter in the status bar. The special fiscal-name
    ''' dialog can also open from here.
    ''' </summary>
    Private Sub ctrCódigoGotFocus(ByVal sender As Object,
                                  ByVal e As System.EventArgs) Handles ctrCódigo.GotFocus,
                                                        ctrNombreFiscal.GotFocus,
                                                        ctrTeléfono1.GotFocus,
                                                        ctrTeléfono2.GotFocus
        '**
        'Valida que el control disparador del evento sea un cuadro de texto.
        If TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf (sender) Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ' The counter reads used over maximum, joined by non-breaking spaces and formatted
            ' with no decimals. For example, 7 characters in a box with MaxLength 60 shows 7 / 60.
            ' The status bar relays out only when the counter's visibility actually changes.
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & ChrW(160) & "/" & ChrW(160) & FormatNumber(sender.MaxLength, 0)
            If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then Me.ctrStatusBarCaracteresDisponibles.Visible = True : Me.ctrStatusBar.RecalcLayout()
        End If
        '
        If sender Is Me.ctrNombreFiscal AndAlso Me.ctrNombreFiscal.Text.Trim() = Constantes.TextoVacío AndAlso
           Me.AccionesEspeciales.Contains("ctrNombreFiscal") Then
            ' When the fiscal name is empty and the user's special actions include
            ' ctrNombreFiscal, the name comes from a ClientesNombre dialog. The box stays disabled
            ' until focus has moved to ctrTeléfono1, so focus returning to it when the dialog
            ' closes cannot open the dialog again.
            Me.ctrNombreFiscal.Enabled = False
            '
            Dim frm As New ClientesNombre()
            With frm
                ' Only a Yes result copies the entered name, and any other result leaves the box
                ' empty.
                If .ShowDialog(Me) = System.Windows.Forms.DialogResult.Yes Then
                    Me.ctrNombreFiscal.Text = .Nombre
                End If
            End With
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            frm.Dispose()
            '
            Call Me.ctrTeléfono1.Focus()
            '
            Me.ctrNombreFiscal.Enabled = True
            '
            Call Me.ctrCódigo_TextChanged(Me.ctrNombreFiscal, System.EventArgs.Empty)
        End If
    End Sub

    Private Sub ctrCódigo_LostFocus(ByVal sender As Object,
                                    ByVal e As System.EventArgs) Handles ctrCódigo.LostFocus,
                                                          ctrNombreFiscal.LostFocus,
                                                          ctrTeléfono1.LostFocus,
                                                          ctrTeléfono2.LostFocus
        ' Hides the counter whenever a tracked box loses focus and relays out the status bar only
        ' when it was visible.
        If Me.ctrStatusBarCaracteresDisponibles.Visible = True Then Me.ctrStatusBarCaracteresDisponibles.Visible = False : Me.ctrStatusBar.RecalcLayout()
    End Sub

    ''' <summary>
    ''' Recomputes whether saving is allowed after each change, and is also called directly by
    ''' GetEstado and the focus handlers. CanSave needs the Editando state, a non-blank fiscal name,
    ''' two valid phone boxes and, when Parámetros has TeléfonoObligado on, a non-empty first phone.
    ''' For example, in Editando with a name and valid phones but TeléfonoObligado on and phone 1
    ''' empty, Save stays disabled.
    ''' </summary>
    Private Sub ctrCódigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCódigo.TextChanged,
                                                                             ctrNombreFiscal.TextChanged,
                                                                             ctrTeléfono1.TextChanged,
                                                                             ctrTeléfono2.TextChanged
        ' ModificarEstadoDeControles is read late-bound on the sender, and while it is off the
        ' change neither marks the form as modified nor recomputes CanSave.
        If Not sender.ModificarEstadoDeControles Then Exit Sub
        '
        Me.Modificado = True
        '**
        'Valida que el control disparador del evento sea un cuadro de texto.
        If TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf (sender) Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ' Updates the visible counter as the user types in the same used over maximum format
            ' as on focus.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & ChrW(160) & "/" & ChrW(160) & FormatNumber(sender.MaxLength, 0)
        End If
        '
        Me.ChangeNotificación(Constantes.MensajeInicial)
        '
        Me.CanSave = (Me.FormularioAcción = FormularioAcciónEnum.Editando)
        '
        Me.CanSave = Me.CanSave AndAlso
                     Me.ctrNombreFiscal.Text.Trim().Length > Constantes.Cero
        '
        Me.CanSave = Me.CanSave AndAlso
                     Me.ctrTeléfono1.IsValid() AndAlso
                     Me.ctrTeléfono2.IsValid()
        '**
        If Me.objRegistroConfiguraciónParámetros IsNot Nothing AndAlso Me.objRegistroConfiguraciónParámetros.TeléfonoObligado Then
            ' The Nothing check covers changes that happen before the initial load has created the
            ' Parámetros record.
            Me.CanSave = Me.CanSave AndAlso
                         Me.ctrTeléfono1.Text <> Constantes.TextoVacío
        End If
        '**
        Me.ctrGuardar.Enabled = Me.CanSave
    End Sub
#End Region
End Class
End Namespace
