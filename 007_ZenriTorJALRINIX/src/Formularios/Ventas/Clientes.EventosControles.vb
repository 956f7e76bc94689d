' Event handlers for the Clientes catalog form. They fill address fields from a postal-code
' lookup, route record picks from the cmbCliente, cmbTipoCliente, cmbGiroCliente and
' cmbRégimenFiscal combos, and keep btnGuardar in step with the entered data. A pick comes either
' from a search dialog opened in OnControlButtonCustomClick or from a RegistroChanged event, and
' both paths reach OnControlBuscarClicked, which sets the combo text, moves focus and calls
' OnControlCambiado. Slow work, such as fetching a record, the next folio or a catalog entry, or
' deleting, goes to EBackgroundWorker through an Argumentos object after the controls are locked
' and progress is shown. OnControlCambiado is where CanSave is worked out.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos

#Region "CLIENTES"


Namespace Formularios.Ventas

    Partial Public Class Clientes
        Inherits CatalogForm


        ''' <summary>
        ''' Sales parameters record, read in this code only by OnControlCambiado for its
        ''' TeléfonoObligado flag.
        ''' </summary>
        Private ParámetrosVentas As Database.Módulos.Ventas.Configuración.Parámetros.Registro


        ''' <summary>
        ''' Branches on how many rows txtCódigoPostal.Colonias holds: exactly 1, more than 1, or
        ''' none. Each of the five exit paths calls ChangeProgresoControl(False, True) and
        ''' DesbloquearControles(True), so the form is not left locked whatever the lookup found.
        ''' Only the focus target and whether the postal code is reset to 0 differ between paths.
        ''' </summary>
        Private Sub OnTextBoxXCódigoPostalButtonCustomClick(e As Object)
            ' Values copied from the row are upper-cased, so the combos and text boxes get the
            ' same casing whatever case the source table uses.
            With txtCódigoPostal
                ' A single match fills colonia, municipality, city and state straight from row 0
                ' and jumps ahead to the cell phone field.
                If .Colonias.Rows.Count = 1 Then
                    cmbColonia.Text = .Colonias.Rows(0)(a.ag.ije()).ToString().ToUpper
                    txtDelegaciónMunicipio.Text = .Colonias.Rows(0)(a.ag.ijf()).ToString().ToUpper
                    cmbCiudad.Text = .Colonias.Rows(0)(a.ag.ijg()).ToString().ToUpper
                    cmbEntidadFederativa.Text = .Colonias.Rows(0)(a.ag.ijh()).ToString().ToUpper
                    txtPaís.Text = a.ag.hln()
                    ChangeNotificación(a.ag.hts())
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    txtTeléfonoCelular.Focus()
                ' With several matches, municipality, city and state are still taken from row 0
                ' only, and the user picks just the colonia.
                ElseIf .Colonias.Rows.Count > 1 Then
                    txtDelegaciónMunicipio.Text = .Colonias.Rows(0)(a.ag.ijf()).ToString().ToUpper
                    cmbCiudad.Text = .Colonias.Rows(0)(a.ag.ijg()).ToString().ToUpper
                    cmbEntidadFederativa.Text = .Colonias.Rows(0)(a.ag.ijh()).ToString().ToUpper
                    txtPaís.Text = a.ag.hln()
                    ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelecciónColonia)

                    Dim SeleccionarColonia As New Formularios.Especiales.SeleccionarColonia
                    ' DataTable.Select takes the filter and sort arguments here, so the picker
                    ' lists the colonias in that sort order.
                    For Each Row As DataRow In .Colonias.Select(a.ag.hen(), a.ag.iji())
                        SeleccionarColonia.CargarColonia(Row(a.ag.ije()).ToString.ToUpper)
                    Next
                    ' cmbColonia is only overwritten when the dialog returns Yes; any other result
                    ' keeps its current text.
                    If SeleccionarColonia.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
                        cmbColonia.Text = SeleccionarColonia._Colonia
                    End If
                    ' A form shown with ShowDialog is not disposed on close, so it is released
                    ' here.
                    SeleccionarColonia.Dispose()
                    SeleccionarColonia = Nothing

                    ' If cmbColonia still equals a.ag.hen() after the dialog, the postal code is
                    ' reset to 0 and focus goes back to it so another code can be entered.
                    If cmbColonia.Text = a.ag.hen() Then
                        txtCódigoPostal.Value = 0
                        ChangeNotificación(a.ag.hts())
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        txtCódigoPostal.Focus()
                    Else
                        ChangeNotificación(a.ag.hts())
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        txtTeléfonoCelular.Focus()
                    End If
                Else
                    ' No rows: the cursor is restored before the modal message so it is usable
                    ' while the message is open.
                    Cursor = Cursors.Default

                    Select Case Módulos.Mensajes.ShowCódigoPostalNoLocalizado(Nothing, 0).Resultado
                        ' Answering No discards the postal code; any other answer keeps it and
                        ' sends focus to cmbColonia so the colonia can be typed by hand.
                        Case DialogResult.No
                            txtCódigoPostal.Value = 0
                            ChangeNotificación(a.ag.hts())
                            ChangeProgresoControl(False, True)
                            DesbloquearControles(True)
                            txtCódigoPostal.Focus()
                        Case Else
                            ChangeNotificación(a.ag.hts())
                            ChangeProgresoControl(False, True)
                            DesbloquearControles(True)
                            cmbColonia.Focus()
                    End Select
                End If
            End With

        End Sub

        ''' <summary>
        ''' Every EsperandoSelección event from the four ctr controls shows the same
        ''' waiting-for-selection message.
        ''' </summary>
        Private Sub OnComboBoxExEntidadFederativaSelectedIndexChanged(e As Object) Handles ctrCódigo.EsperandoSelección, ctrTipo.EsperandoSelección, ctrGiro.EsperandoSelección, ctrRégimenFiscal.EsperandoSelección
            ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
        End Sub

        ''' <summary>
        ''' e is the combo that raised the change and o is the record picked, or Nothing. Select
        ''' Case True runs the first branch whose test holds.
        ''' </summary>
        Private Sub OnControlBuscarClicked(e As Object, o As Object) Handles ctrCódigo.RegistroChanged, ctrTipo.RegistroChanged, ctrGiro.RegistroChanged, ctrRégimenFiscal.RegistroChanged
            Select Case True
                Case e Is cmbCliente
                    objRegistro = CType(o, ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro)
                    ' A cleared customer pick only resets the notification; focus returns to
                    ' cmbCliente when it is enabled.
                    If objRegistro Is Nothing Then
                        ChangeNotificación(a.ag.hts())
                        If cmbCliente.Enabled Then
                            cmbCliente.Focus()
                        End If
                    Else
                        ' Only the Modificar and Eliminar actions react to a customer pick; any
                        ' other DatabaseAcción leaves objRegistro set with nothing else done.
                        Select Case DatabaseAcción
                            Case DatabaseAcciónEnum.Modificar
                                ' The form is first put into Bloquear and refreshed before
                                ' anything else is decided about the picked record.
                                FormularioAcción = FormularioAcciónEnum.Bloquear
                                Actualizar()

                                ' objRegistro is set from o again after Actualizar, so the
                                ' special-record check and what follows use the picked record.
                                objRegistro = CType(o, ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro)

                                ' Special records go through the Nuevo then Agregar pair, which
                                ' leaves the form ready for a fresh entry in cmbCliente instead of
                                ' editing.
                                If Not RegistrosEspeciales.IsRegistroEspecial(objRegistro, Me) Then
                                    FormularioAcción = FormularioAcciónEnum.Modificar
                                    Actualizar()
                                    txtNombre.Focus()
                                Else
                                    FormularioAcción = FormularioAcciónEnum.Nuevo
                                    Actualizar()
                                    FormularioAcción = FormularioAcciónEnum.Agregar
                                    Actualizar()
                                    cmbCliente.Focus()
                                End If
                            Case DatabaseAcciónEnum.Eliminar
                                FormularioAcción = FormularioAcciónEnum.Bloquear
                                Actualizar()

                                objRegistro = CType(o, ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro)

                                If Not RegistrosEspeciales.IsRegistroEspecial(objRegistro, Me) Then
                                    ' Deletion only goes ahead on Yes in the confirmation; any
                                    ' other answer clears the selection and returns the form to
                                    ' Nuevo then Agregar.
                                    Select Case Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado
                                        Case DialogResult.Yes
                                            BloquearControles(True)
                                            ChangeProgresoControl(True, True)
                                            ChangeNotificación(Constantes.MensajeEliminandoInformación)

                                            ' Refresh repaints at once, so the locked controls and
                                            ' the deleting message show before the worker starts.
                                            Refresh()

                                            Dim Argumentos As New Clases.BackgroundWorker.Argumentos
                                            Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación

                                            ' RunWorkerAsync is only called when the worker is
                                            ' idle.
                                            If Not EBackgroundWorker.IsBusy Then
                                                EBackgroundWorker.RunWorkerAsync(Argumentos)
                                            End If
                                        Case Else
                                            cmbCliente.RegistroSeleccionado = Nothing

                                            FormularioAcción = FormularioAcciónEnum.Nuevo
                                            Actualizar()
                                            FormularioAcción = FormularioAcciónEnum.Agregar
                                            Actualizar()
                                            cmbCliente.Focus()
                                    End Select
                                Else
                                    FormularioAcción = FormularioAcciónEnum.Nuevo
                                    Actualizar()
                                    FormularioAcción = FormularioAcciónEnum.Agregar
                                    Actualizar()
                                    cmbCliente.Focus()
                                End If
                        End Select
                    End If
                Case e Is cmbTipoCliente
                    ' The same late-bound a.ag.hlm() gate used by OnControlCambiado; when it reads
                    ' False the pick is ignored entirely.
                    If Not CallByName(e, a.ag.hlm(), CallType.Get) Then Exit Sub
                    If o Is Nothing Then
                        If cmbTipoCliente.Enabled Then
                            cmbTipoCliente.Focus()
                        End If
                    Else
                        ' The shown text is read late-bound from the picked record through
                        ' a.ag.htv(), and focus moves on to cmbGiroCliente, giving the entry order
                        ' tipo, then giro, then txtNombreComercial.
                        cmbTipoCliente.Text = CallByName(o, a.ag.htv(), CallType.Get)
                        cmbGiroCliente.Focus()
                    End If

                    ' OnControlCambiado runs whether or not a record was picked, so btnGuardar is
                    ' worked out again when a selection is cleared too.
                    OnControlCambiado(e, EventArgs.Empty)
                    ChangeNotificación(a.ag.hts())
                Case e Is cmbGiroCliente
                    If Not CallByName(e, a.ag.hlm(), CallType.Get) Then Exit Sub
                    If o Is Nothing Then
                        If cmbGiroCliente.Enabled Then
                            cmbGiroCliente.Focus()
                        End If
                    Else
                        ' Focus moves on from cmbGiroCliente to txtNombreComercial once a giro is
                        ' picked.
                        cmbGiroCliente.Text = CallByName(o, a.ag.htv(), CallType.Get)
                        txtNombreComercial.Focus()
                    End If

                    OnControlCambiado(e, EventArgs.Empty)
                    ChangeNotificación(a.ag.hts())
                Case e Is cmbRégimenFiscal
                    If Not CallByName(e, a.ag.hlm(), CallType.Get) Then Exit Sub
                    If o Is Nothing Then
                        If cmbRégimenFiscal.Enabled Then
                            cmbRégimenFiscal.Focus()
                        End If
                    Else
                        ' After a régimen fiscal is picked, focus goes to txtNombre.
                        cmbRégimenFiscal.Text = CallByName(o, a.ag.htv(), CallType.Get)
                        txtNombre.Focus()
                    End If

                    OnControlCambiado(e, EventArgs.Empty)
                    ChangeNotificación(a.ag.hts())
            End Select
        End Sub

        ''' <summary>
        ''' An IniciarBúsqueda event from any of the four ctr controls acts like a click on the
        ''' matching combo's custom button.
        ''' </summary>
        Private Sub OnControlBuscar(e As Object) Handles ctrCódigo.IniciarBúsqueda, ctrTipo.IniciarBúsqueda, ctrGiro.IniciarBúsqueda, ctrRégimenFiscal.IniciarBúsqueda
            Select Case True
                Case e Is cmbCliente
                    cmbCliente.PerformButtonCustomClick()
                Case e Is cmbTipoCliente
                    cmbTipoCliente.PerformButtonCustomClick()
                Case e Is cmbGiroCliente
                    cmbGiroCliente.PerformButtonCustomClick()
                Case e Is cmbRégimenFiscal
                    cmbRégimenFiscal.PerformButtonCustomClick()
            End Select
        End Sub

        ''' <summary>
        ''' Opens a search dialog when the relevant box is blank, or else starts a background fetch
        ''' for the typed value.
        ''' </summary>
        Private Sub OnControlButtonCustomClick(sender As Object, e As EventArgs)
            ' Reads a.ag.hle() from the sender, then a.ag.hlm() from that result, both late-bound;
            ' a False result ends the handler.
            If Not CallByName(CallByName(sender, a.ag.hle(), CallType.Get), a.ag.hlm(), CallType.Get) Then Exit Sub

            ' Outside Insertar, a blank cmbCliente opens the VENCLI search. The chosen record is
            ' then pushed through OnControlBuscarClicked exactly as if it had come from a
            ' RegistroChanged event.
            If DatabaseAcción <> DatabaseAcciónEnum.Insertar AndAlso cmbCliente.Text.Trim.Length = 0 Then
                objRegistro = CType(BuscarRegistro(Me, AplicacionesEnum.VENCLI, ModificadoresSqlEnum._Default, a.ag.hlj(), 0, a.ag.hen(), False), ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro)

                If Not objRegistro Is Nothing Then
                    cmbCliente.RegistroSeleccionado = objRegistro
                    OnControlBuscarClicked(cmbCliente, cmbCliente.RegistroSeleccionado)
                    OnControlCambiado(sender, EventArgs.Empty)
                End If
            Else
                ' Argumentos stays unassigned unless the fetch branch below is reached.
                Dim Argumentos As Clases.BackgroundWorker.Argumentos

                If sender Is cmbTipoCliente AndAlso cmbTipoCliente.Text.Trim.Length = 0 Then
                    Dim Seleccionado As Object = BuscarRegistro(Me, AplicacionesEnum.VENCFGTIP, ModificadoresSqlEnum._Default, a.ag.mvq(), 0, a.ag.hen(), False)

                    If Not Seleccionado Is Nothing Then
                        ' OnControlBuscarClicked calls OnControlCambiado before
                        ' RegistroSeleccionado is set, and CanSave reads RegistroSeleccionado.
                        ' That is why OnControlCambiado runs once more below, after the
                        ' assignment.
                        OnControlBuscarClicked(cmbTipoCliente, Seleccionado)
                        cmbTipoCliente.RegistroSeleccionado = Seleccionado

                        OnControlCambiado(sender, EventArgs.Empty)
                    End If
                ElseIf sender Is cmbGiroCliente AndAlso cmbGiroCliente.Text.Trim.Length = 0 Then
                    Dim Seleccionado As Object = BuscarRegistro(Me, AplicacionesEnum.VENCFGGIR, ModificadoresSqlEnum._Default, a.ag.mvr(), 0, a.ag.hen(), False)

                    If Not Seleccionado Is Nothing Then
                        OnControlBuscarClicked(cmbGiroCliente, Seleccionado)
                        cmbGiroCliente.RegistroSeleccionado = Seleccionado

                        OnControlCambiado(sender, EventArgs.Empty)
                    End If
                ElseIf sender Is cmbRégimenFiscal AndAlso cmbRégimenFiscal.Text.Trim.Length = 0 Then
                    Dim Seleccionado As Object = BuscarRegistro(Me, AplicacionesEnum.SATREGFIS, ModificadoresSqlEnum._Default, a.ag.jux(), 0, a.ag.hen(), False)

                    If Not Seleccionado Is Nothing Then
                        OnControlBuscarClicked(cmbRégimenFiscal, Seleccionado)
                        cmbRégimenFiscal.RegistroSeleccionado = Seleccionado

                        OnControlCambiado(sender, EventArgs.Empty)
                    End If
                Else
                    ' The fetch branch runs when the box has text, or for cmbCliente during
                    ' Insertar whatever its text. Controls are locked and progress is shown before
                    ' the worker starts.
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Constantes.MensajeBuscandoInformación)

                    Refresh()

                    Argumentos = Nothing
                    Select Case True
                        Case sender Is cmbCliente
                            ' This test uses the untrimmed length, unlike the Trim test above.
                            ' When inserting, an empty box asks for GetSiguienteFolio, while "  "
                            ' (length 2) or "123" asks for GetRegistro.
                            If DatabaseAcción = DatabaseAcciónEnum.Insertar AndAlso cmbCliente.Text.Length = 0 Then
                                Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                            Else
                                Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                            End If
                        Case sender Is cmbTipoCliente
                            Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetTipoCliente}
                        Case sender Is cmbGiroCliente
                            Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetGiroCliente}
                        Case sender Is cmbRégimenFiscal
                            Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRégimenFiscalSAT}
                    End Select

                    ' If the sender matched none of the four combos, Argumentos is still Nothing
                    ' and no work is started.
                    If Not Argumentos Is Nothing AndAlso Not EBackgroundWorker.IsBusy Then
                        EBackgroundWorker.RunWorkerAsync(Argumentos)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' For TextBoxX and PasswordTextBoxX controls, the status bar counter shows two late-bound
        ''' values from the control, each formatted with no decimals and joined by a.ag.huc().
        ''' </summary>
        Private Sub OnControlEntrar(sender As Object, e As EventArgs)
            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CallByName(CallByName(sender, a.ag.hlh(), CallType.Get), a.ag.hub(), CallType.Get), 0) & a.ag.huc() & FormatNumber(CallByName(sender, a.ag.hud(), CallType.Get), 0)

                ' RecalcLayout is only called when the counter panel is first made visible, so the
                ' status bar is laid out again just once per show.
                If Not ctrStatusBarCaracteresDisponibles.Visible Then
                    ctrStatusBarCaracteresDisponibles.Visible = True
                    ctrStatusBar.RecalcLayout()
                End If
            End If

            ' When txtNombre equals a.ag.hen() and AccionesEspeciales contains a.ag.mvs(), the
            ' name is taken from the modal ClientesNombre dialog instead of typed in.
            If sender Is txtNombre AndAlso txtNombre.Text.Trim = a.ag.hen() AndAlso AccionesEspeciales.Contains(a.ag.mvs()) Then
                ' txtNombre stays disabled while the dialog is open. Focus is moved to
                ' txtDomicilio before it is enabled again.
                txtNombre.Enabled = False

                Dim Formulario As New ClientesNombre
                With Formulario
                    ' Only a Yes result copies the dialog's Nombre into txtNombre.
                    ' OnControlCambiado still runs afterwards to refresh the save state.
                    If .ShowDialog(Me) = DialogResult.Yes Then
                        txtNombre.Text = .Nombre
                    End If
                End With
                Formulario.Dispose()

                txtDomicilio.Focus()
                txtNombre.Enabled = True

                OnControlCambiado(txtNombre, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>
        ''' Hides the character counter panel and lays out the status bar again, but only when the
        ''' panel is visible.
        ''' </summary>
        Private Sub OnBackgroundWorkerRunWorkerCompleted(sender As Object, e As EventArgs)
            If ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = False
                ctrStatusBar.RecalcLayout()
            End If
        End Sub

        ''' <summary>
        ''' Central change handler. It marks the form as modified, updates the counter, and works
        ''' out btnGuardar from every required field.
        ''' </summary>
        Private Sub OnControlCambiado(sender As Object, e As EventArgs)
            If Not CallByName(sender, a.ag.hlm(), CallType.Get) Then Exit Sub

            ' Modificado is set before any validation, so a change counts as an edit even when
            ' saving stays disabled.
            Modificado = True

            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CallByName(CallByName(sender, a.ag.hlh(), CallType.Get), a.ag.hub(), CallType.Get), 0) & a.ag.huc() & FormatNumber(CallByName(sender, a.ag.hud(), CallType.Get), 0)
            End If

            ' The postal code lookup button is enabled only for a value above 0; for example, 0
            ' disables it and 44100 enables it.
            txtCódigoPostal.ButtonCustom.Enabled = CType(txtCódigoPostal.Value, Integer) > 0
            ' Changing the postal code while automatic colonia search is on resets cmbColonia to
            ' a.ag.hen(), so a colonia from the previous code does not stay.
            If sender Is txtCódigoPostal AndAlso VariablesGlobales.EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente Then cmbColonia.Text = a.ag.hen()

            ChangeNotificación(a.ag.hts())
            ' CanSave starts True only when FormularioAcción is Modificar; in any other action the
            ' checks below cannot enable btnGuardar.
            CanSave = (FormularioAcción = FormularioAcciónEnum.Modificar)
            CanSave = CanSave AndAlso (txtNombre.Text.Trim.Length > 0)
            CanSave = CanSave AndAlso txtTeléfonoCelular.IsValid AndAlso txtTeléfono.IsValid
            ' The RFC passes when it equals a.ag.hen() or is at least 12 characters after
            ' trimming; 11 characters fails and 12 or 13 pass.
            CanSave = CanSave AndAlso (txtRFC.Text.Trim = a.ag.hen() OrElse txtRFC.Text.Trim.Length >= 12)
            ' cmbTipoCliente, cmbGiroCliente and cmbRégimenFiscal each need a selected record
            ' whose late-bound a.ag.htv() value differs from a.ag.hen(); typed text alone does not
            ' satisfy these checks.
            CanSave = CanSave AndAlso (Not cmbTipoCliente.RegistroSeleccionado Is Nothing) AndAlso (CallByName(cmbTipoCliente.RegistroSeleccionado, a.ag.htv(), CallType.Get) <> a.ag.hen())
            CanSave = CanSave AndAlso (Not cmbGiroCliente.RegistroSeleccionado Is Nothing) AndAlso (CallByName(cmbGiroCliente.RegistroSeleccionado, a.ag.htv(), CallType.Get) <> a.ag.hen())
            CanSave = CanSave AndAlso (Not cmbRégimenFiscal.RegistroSeleccionado Is Nothing) AndAlso (CallByName(cmbRégimenFiscal.RegistroSeleccionado, a.ag.htv(), CallType.Get) <> a.ag.hen())
            ' The cell phone is required only when ParámetrosVentas.TeléfonoObligado is set. Otherwise it only
            ' has to pass IsValid.
            If ParámetrosVentas.TeléfonoObligado Then
                CanSave = CanSave AndAlso (txtTeléfonoCelular.Text <> a.ag.hen())
            End If
            ' btnGuardar only mirrors CanSave here; the same chain decides it on every call.
            btnGuardar.Enabled = CanSave
        End Sub

    End Class

End Namespace
#End Region
