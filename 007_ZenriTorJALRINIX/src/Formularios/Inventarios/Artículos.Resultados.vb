' Reacts to each finished background operation of the Artículos form, choosing what to do by the
' operation's kind. A completed load binds the purchase and sale tax combos and fills the brand
' suggestions. Lookups either take a single exact match directly or open a chooser. Save and
' delete send the form back to record selection. Most paths end the same way: set and apply
' FormularioAcción, refresh the notification, restore the default cursor and move focus. A load
' that does not succeed closes the form.
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Impuestos

Namespace Formularios.Inventarios
    Partial Public Class Artículos
        Inherits CatalogForm

        ''' <summary>
        ''' Rows whose Ag.kiv column becomes the cmbMarca item list. It is read only when loading
        ''' completes, and it may be Nothing then.
        ''' </summary>
        Dim tablaMarcas As DataTable

        Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            ' The worker must always hand back an Argumentos in e.Result, with any failure stored
            ' inside it. Reading Result on RunWorkerCompletedEventArgs rethrows when the worker's
            ' Error is set, and CType throws on any other type.
            Dim arg = CType(e.Result, BackgroundWorker.Argumentos)

            If arg.OperaciónCorrecta Then
                ' On success the form first counts as unmodified and unlocked. The code below then
                ' only applies what is specific to each operation.
                Modificado = False

                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Select Case arg.Operación
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación
                        ' DisplayMember and ValueMember are set before DataSource so that the
                        ' binding is built once with the right members.
                        cmbImpuestoDeCompra.DisplayMember = Ag.kwd
                        cmbImpuestoDeCompra.ValueMember = Ag.htv
                        cmbImpuestoDeCompra.DataSource = ImpuestosDeCompra

                        ' The sale tax list gets every purchase tax entry. Both combos therefore
                        ' offer the same choices.
                        For Each reg In ImpuestosDeCompra
                            ImpuestosDeVenta.Add(reg)
                        Next

                        cmbImpuestoDeVenta.DisplayMember = Ag.kwd
                        cmbImpuestoDeVenta.ValueMember = Ag.htv
                        cmbImpuestoDeVenta.DataSource = ImpuestosDeVenta

                        ' tablaMarcas can be Nothing. The suggestion list then stays empty and its
                        ' AutoCompleteSource is left unchanged.
                        If tablaMarcas IsNot Nothing Then
                            For Each row As DataRow In tablaMarcas.Rows
                                ' Each brand row adds one item. Setting AutoCompleteSource to
                                ' ListItems afterwards makes the typed-text suggestions come from
                                ' exactly these items.
                                cmbMarca.Items.Add(row(Ag.kiv))
                            Next

                            cmbMarca.AutoCompleteSource = AutoCompleteSource.ListItems
                        End If

                        ' Every successful operation resets the form the same way:
                        ' ActualizandoRegistro, then SeleccionandoRegistro, with AplicarFormularioAcción() called
                        ' after each. Keep that order wherever the pattern repeats.
                        If DatabaseAcción <> DatabaseAcciónEnum.[Nothing] Then
                            FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                            AplicarFormularioAcción()
                            ' AplicarDatabaseAcción runs between the two form states. The pending
                            ' database action is therefore applied while the form is in
                            ' ActualizandoRegistro.
                            AplicarDatabaseAcción()
                            FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                            AplicarFormularioAcción()
                        Else
                            ' With no pending database action, the code box stays disabled, and
                            ' the focus call below is skipped.
                            ctrCódigoArtículo.Enabled = False
                        End If

                        ChangeNotificación(Ag.hts)
                        Cursor = Cursors.Default

                        If ctrCódigoArtículo.Enabled Then ctrCódigoArtículo.Focus()
                        ' Leaving here skips the closing check at the end of the handler. A
                        ' successful load is therefore the only way the form stays open after
                        ' loading.
                        Exit Sub

                    ' Nothing beyond the shared reset above is done for notifications.
                    Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                    Case BackgroundWorker.OperacionesEnum.GetSiguienteClave
                        ' Both branches put the form into AgregandoRegistro. They differ only in
                        ' where the new code text comes from, and focus ends on the classification
                        ' box.
                        If arg.Resultado.ToString().Length > 0 Then
                            ctrCódigoArtículo.Text = arg.Resultado.ToString()
                            ctrCódigoArtículo.Focus()
                            FormularioAcción = FormularioAcciónEnum.AgregandoRegistro
                            AplicarFormularioAcción()
                            ChangeNotificación(Ag.hts)
                            Cursor = Cursors.Default
                            ctrCódigoClasificación.Focus()
                        Else
                            ' With no suggested key, the code is padded with zeros up to one less
                            ' than MaxLength, and Ag.ijp is appended. With MaxLength 6, that is
                            ' five "0" characters followed by Ag.ijp.
                            ctrCódigoArtículo.Text = New String("0"c, ctrCódigoArtículo.MaxLength - 1) & Ag.ijp
                            ctrCódigoArtículo.Focus()
                            FormularioAcción = FormularioAcciónEnum.AgregandoRegistro
                            AplicarFormularioAcción()
                            ChangeNotificación(Ag.hts)
                            Cursor = Cursors.Default
                            ctrCódigoClasificación.Focus()
                        End If

                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        Select Case DatabaseAcción
                            Case DatabaseAcciónEnum.Insertar
                                ' For an insert, a Nothing result or an Ag.hvf value of 0 means
                                ' the typed code is free, so the form switches to adding. Any
                                ' other value shows the already-exists message and resets the form
                                ' to selection.
                                If arg.Resultado Is Nothing OrElse CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 0 Then
                                    FormularioAcción = FormularioAcciónEnum.AgregandoRegistro
                                    AplicarFormularioAcción()
                                    ChangeNotificación(Ag.hts)
                                    Cursor = Cursors.Default
                                    ctrCódigoClasificación.Focus()
                                Else
                                    Mensajes.ShowRegistroYaExiste(Ag.htv, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                                    AplicarFormularioAcción()
                                    FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                                    AplicarFormularioAcción()
                                    ChangeNotificación(Ag.hts)
                                    Cursor = Cursors.Default
                                    ctrCódigoArtículo.Focus()
                                End If

                            Case DatabaseAcciónEnum.Actualizar
                                ' With text typed, there are three outcomes. No match shows a
                                ' not-exists message and resets the form. A result whose Ag.hvf is
                                ' 1 and whose first element's Ag.htv equals the text is taken
                                ' directly. Anything else opens the chooser.
                                If ctrCódigoArtículo.Text.Length > 0 Then
                                    If arg.Resultado Is Nothing OrElse CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 0 Then
                                        Mensajes.ShowRegistroNoExiste(Ag.htv, Me, True, 0)
                                        FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                                        AplicarFormularioAcción()
                                        FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                                        AplicarFormularioAcción()
                                        ChangeNotificación(Ag.hts)
                                        Cursor = Cursors.Default
                                        ctrCódigoArtículo.Focus()
                                    ElseIf arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = ctrCódigoArtículo.Text Then
                                        ' Storing the record and then calling Me_OnRegistroChange
                                        ' gives the same effect as picking it from the chooser.
                                        ctrCódigoArtículo.RegistroSeleccionado = arg.Resultado(0)
                                        Me_OnRegistroChange(ctrCódigoArtículo, ctrCódigoArtículo.RegistroSeleccionado)
                                    Else
                                        ' The chooser shows columns Ag.htv and Ag.htw, 100 and 300
                                        ' pixels wide. The same layout is used by every lookup in
                                        ' this handler.
                                        ctrCódigoArtículo.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                                    End If
                                Else
                                    ' With an empty code box during an update, the chooser opens
                                    ' even when the result is Nothing.
                                    ctrCódigoArtículo.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                                End If

                            Case DatabaseAcciónEnum.Eliminar
                                ' This is the same three-way decision as for an update. The
                                ' difference is that an empty code box opens the chooser only when
                                ' there is a result.
                                If ctrCódigoArtículo.Text.Length > 0 Then
                                    If arg.Resultado Is Nothing OrElse CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 0 Then
                                        Mensajes.ShowRegistroNoExiste(Ag.htv, Me, True, 0)
                                        FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                                        AplicarFormularioAcción()
                                        FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                                        AplicarFormularioAcción()
                                        ChangeNotificación(Ag.hts)
                                        Cursor = Cursors.Default
                                        ctrCódigoArtículo.Focus()
                                    ElseIf arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = ctrCódigoArtículo.Text Then
                                        ctrCódigoArtículo.RegistroSeleccionado = arg.Resultado(0)
                                        Me_OnRegistroChange(ctrCódigoArtículo, ctrCódigoArtículo.RegistroSeleccionado)
                                    Else
                                        ctrCódigoArtículo.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                                    End If
                                ElseIf arg.Resultado IsNot Nothing Then
                                    ctrCódigoArtículo.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                                End If
                        End Select

                    Case BackgroundWorker.OperacionesEnum.GetClaveAlterna
                        ' The classification lookup follows the pattern used for the code box. An
                        ' exact single match is selected, other results open the chooser, and a
                        ' Nothing result with empty text does nothing.
                        If ctrCódigoClasificación.Text.Length > 0 Then
                            If arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = ctrCódigoClasificación.Text Then
                                ctrCódigoClasificación.RegistroSeleccionado = arg.Resultado(0)
                                Me_OnRegistroChange(ctrCódigoClasificación, ctrCódigoClasificación.RegistroSeleccionado)
                            Else
                                ctrCódigoClasificación.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                            End If
                        ElseIf arg.Resultado IsNot Nothing Then
                            ctrCódigoClasificación.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                        End If

                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' A newly typed brand is added to the items after saving, so it appears in
                        ' later suggestions. Contains compares the strings exactly, so a value
                        ' that differs only in case is added as a new item.
                        If Not cmbMarca.Items.Contains(cmbMarca.Text) Then
                            cmbMarca.Items.Add(cmbMarca.Text)
                        End If

                        ' After a save, the form runs through updating and then selecting, like
                        ' the post-load reset, without reapplying a database action.
                        FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                        AplicarFormularioAcción()
                        FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                        AplicarFormularioAcción()
                        ChangeNotificación(Ag.hts)
                        Cursor = Cursors.Default
                        ctrCódigoArtículo.Focus()

                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        ' After a delete, the form goes through the same reset as after a save.
                        FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                        AplicarFormularioAcción()
                        FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                        AplicarFormularioAcción()
                        ChangeNotificación(Ag.hts)
                        Cursor = Cursors.Default
                        ctrCódigoArtículo.Focus()

                    Case BackgroundWorker.OperacionesEnum.GetUnidadSAT
                        ' The SAT unit lookup uses the exact-match-or-chooser rule on
                        ' txtUnidadSAT.
                        If txtUnidadSAT.Text.Length > 0 Then
                            If arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = txtUnidadSAT.Text Then
                                txtUnidadSAT.RegistroSeleccionado = arg.Resultado(0)
                                Me_OnRegistroChange(txtUnidadSAT, txtUnidadSAT.RegistroSeleccionado)
                            Else
                                txtUnidadSAT.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                            End If
                        ElseIf arg.Resultado IsNot Nothing Then
                            txtUnidadSAT.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                        End If

                    Case BackgroundWorker.OperacionesEnum.GetProductoSAT
                        ' The SAT product lookup applies the same rule to txtProductoSAT.
                        If txtProductoSAT.Text.Length > 0 Then
                            If arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = txtProductoSAT.Text Then
                                txtProductoSAT.RegistroSeleccionado = arg.Resultado(0)
                                Me_OnRegistroChange(txtProductoSAT, txtProductoSAT.RegistroSeleccionado)
                            Else
                                txtProductoSAT.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                            End If
                        ElseIf arg.Resultado IsNot Nothing Then
                            txtProductoSAT.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                        End If

                End Select
            ElseIf arg.HasExcepción Then
                ' A MySqlException and any other exception restore the controls and show an error
                ' message.
                If TypeOf arg.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ' Notification, progress, unlocking and cursor are all restored before the
                    ' message box opens. The form is therefore usable again once the message is
                    ' dismissed.
                    ChangeNotificación(Ag.hts)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Cursor = Cursors.Default

                    ' Database errors use the overload with explicit buttons, the default button
                    ' and the Ag.het argument. Other exceptions use the short overload.
                    Mensajes.ShowErrorMessage(arg.Excepción,
                                          Me,
                                          Constantes.MensajeErrorInesperado,
                                          True, MessageBoxButtons.OK,
                                          MessageBoxDefaultButton.Button1, False,
                                          Ag.het, True, Nothing, 0)
                Else
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ChangeNotificación(Ag.hts)

                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(arg.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If

            ' A load that reaches this point did not succeed, because success returned earlier.
            ' The pending database action is cleared and the form closes.
            If arg.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then
                DatabaseAcción = DatabaseAcciónEnum.[Nothing]
                Close()
            End If
        End Sub

    End Class
End Namespace
