' Handles the form controller's events for an inventory movement document. It covers picking a
' folio or an article, loading records through searches or the background worker, editing and
' deleting detail rows, and keeping the save button and status bar in step. An article chosen in
' the search box is checked for stock control, movement blocks and, on outgoing movements, the
' available quantity. It is then either added to the detail tree or sent to cost entry when the
' cost box is shown. Most paths end in formController_ChangeValue, which recomputes CanSave and
' then passes the sender on to formController_SiguienteFolio. The handlers share Modificado,
' FormularioAcción, CanSave, bkwJALRINIX and the records held by the search boxes.
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports DevComponents.AdvTree
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.Inventarios
    Partial Public Class Movimientos
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#If False Then ' objRegistro: one copy (Movimientos.Formulario.vb)
        Public Overridable Property objRegistro As Documentos.Registro
#End If

#Region "Declaraciones FormController "


        ''' <summary>
        ''' Runs after a search control yields a record. For txtFolio nothing is checked, and
        ''' control goes straight to marking the sender and calling ChangeValue. For the article
        ''' box, each rejection resets the box to the default search value, refocuses it and exits
        ''' early, so the sender is not marked as selected.
        ''' </summary>
        Private Sub formController_ObjetoSeleccionado(ByVal sender As System.Object, ByVal e As System.Object)

            Select Case True
                Case sender Is txtFolio

                Case sender Is txtBuscarArtículo
                    ' A default search code counts as no selection. That case goes to the reset
                    ' branch below, which does not exit, so the sender is still marked selected
                    ' afterwards.
                    If txtBuscarArtículo.RegistroSeleccionado IsNot Nothing AndAlso txtBuscarArtículo.RegistroSeleccionado.Código <> Constantes.ValorPredeterminadoBusquedas Then
                        Dim objArtículo As Database.Módulos.Inventarios.Artículos.Registro = txtBuscarArtículo.RegistroSeleccionado
                        ' Articles without stock control cannot enter a movement. CausesValidation
                        ' is switched back on so that leaving the box validates again.
                        If Not objArtículo.ControlDeExistencias Then
                            txtBuscarArtículo.Text = Constantes.ValorPredeterminadoBusquedas
                            txtBuscarArtículo.Focus()

                            Me.ChangeNotificación("Buscando Información...")
                            Me.Cursor = Windows.Forms.Cursors.Default
                            Mensajes.ShowArtículoSinControlDeExistencias(Me, 0)

                            txtBuscarArtículo.CausesValidation = True
                            Exit Sub

                        Else
                            If (cmbTipoMovimiento.SelectedItem.Tipo = TipoMovimientosEnum.SumarAlSaldo AndAlso txtBuscarArtículo.RegistroSeleccionado.BloquearMovimientos = TipoArtículosBloqueoMovimientosEnum.Compras_y_Entradas) OrElse
                            (cmbTipoMovimiento.SelectedItem.Tipo = TipoMovimientosEnum.DescontarDelSaldo AndAlso txtBuscarArtículo.RegistroSeleccionado.BloquearMovimientos = TipoArtículosBloqueoMovimientosEnum.Ventas_y_Salidas) OrElse txtBuscarArtículo.RegistroSeleccionado.BloquearMovimientos = TipoArtículosBloqueoMovimientosEnum.Todos Then
                                txtBuscarArtículo.Text = Constantes.ValorPredeterminadoBusquedas
                                txtBuscarArtículo.Focus()

                                Me.ChangeNotificación("Buscando Información...")
                                Me.Cursor = Windows.Forms.Cursors.Default
                                Mensajes.Show(Constantes.txtArtículoNoPermiteMovimientoEntrada, Me, "Movimiento no permitido")
                                txtBuscarArtículo.CausesValidation = True
                                Exit Sub

                            Else
                                If cmbTipoMovimiento.SelectedItem.Tipo = TipoMovimientosEnum.DescontarDelSaldo Then
                                    ' Outgoing movements are checked against the quantity already
                                    ' listed for this article plus the new one. With 3 already in
                                    ' the detail rows and 2 typed, VerificarCantidades_Articulo
                                    ' receives 5.
                                    Dim dblCantidadTotal As Double = objDetalles.SumarColumnaWhere(DB_CANTIDAD, DB_ARTICULO, txtBuscarArtículo.RegistroSeleccionado.Código) + txtCantidad.Value

                                    If Not VerificarCantidades_Articulo(txtBuscarArtículo.RegistroSeleccionado, dblCantidadTotal) Then
                                        txtBuscarArtículo.Text = Constantes.ValorPredeterminadoBusquedas
                                        ' Unlike the other rejections, this one also clears the
                                        ' box's selected record.
                                        txtBuscarArtículo.RegistroSeleccionado = Nothing

                                        txtBuscarArtículo.Focus()
                                        txtBuscarArtículo.CausesValidation = True
                                        Exit Sub
                                    End If
                                End If

                                ' With the cost box hidden, the article is added at once and the
                                ' form enters modify mode. ChangeValue on txtFolio then refreshes
                                ' CanSave with the new row count.
                                If Not txtCosto.Visible Then
                                    AgregarArtículoDetalle()

                                    FormularioAcción = FormularioAcciónEnum._5_Modificar_Registro
                                    SetControlStatus()
                                    formController_ChangeValue(txtFolio, EventArgs.Empty)

                                    txtCantidad.Focus()

                                Else
                                    ' The cost box is shown only when ChangeValue made it visible
                                    ' for an incoming movement. Quantity and search are then
                                    ' locked so the cost is typed first, and the exit skips the
                                    ' sender marking below.
                                    txtCantidad.Enabled = False
                                    txtBuscarArtículo.Enabled = False

                                    txtArtículo.Text = objArtículo.Nombre
                                    ' Cost is divided by the conversion factor, so a cost of 120
                                    ' with factor 12 shows 10. Price is shown with tax: a price of
                                    ' 100 with a rate Factor of 16 shows 116. TasasDeImpuesto is
                                    ' indexed by ImpuestoDeVenta minus one, so tax code 1 reads
                                    ' the first entry.
                                    txtCosto.Value = Convert.ToDouble(objArtículo.Costo / objArtículo.FactorDeConversión)
                                    txtPrecio.Value = Convert.ToDouble(objArtículo.Precio * (1 + (TasasDeImpuesto(objArtículo.ImpuestoDeVenta - 1).Factor / 100)))

                                    txtCosto.Enabled = True
                                    txtPrecio.Enabled = txtPrecio.Visible
                                    ctrBuscarProveedores.Enabled = False

                                    txtCosto.Focus()
                                    Exit Sub

                                End If

                            End If
                        End If
                        ' Reached when an article was added with the cost box hidden. Execution
                        ' then continues to the sender marking below.
                        objArtículo = Nothing

                    Else
                        txtBuscarArtículo.Text = Constantes.ValorPredeterminadoBusquedas
                        txtBuscarArtículo.Focus()

                        Me.ChangeNotificación("Buscando Información...")
                        Me.Cursor = Windows.Forms.Cursors.Default
                    End If

            End Select

            ' Late bound, so the sender must expose ObjetoSeleccionado.
            sender.ObjetoSeleccionado = True
            formController_ChangeValue(sender, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Every change sets Modificado. Modify mode and the focus move to quantity happen only
        ''' while the detail tree is still empty.
        ''' </summary>
        Private Sub formController_Modifying(ByVal sender As System.Object)
            Modificado = True
            If objDetalles.Nodes.Count = 0 Then

                FormularioAcción = FormularioAcciónEnum._5_Modificar_Registro
                SetControlStatus()

                txtCantidad.Focus()
            End If
        End Sub
        Private Sub formController_EliminarRenglonesSeleccionadosAction(ByRef e As System.Boolean)
            ' e is ByRef and comes back True unless the user answers Yes.
            e = Not Mensajes.ShowEliminarRenglonesSeleccionados(Me.HelpId, Me).Resultado = Windows.Forms.DialogResult.Yes
        End Sub
        Private Sub formController_NodeWillDeleted(sender As Object, e As EventArgs)
            ' The delete-rows menu item is offered only in modify mode with a row selected.
            Me.ctrCMS_objDetalles_ELIMINAR_RENGLONES.Visible = (Me.FormularioAcción = FormularioAcciónEnum._5_Modificar_Registro AndAlso Me.objDetalles.SelectedNode IsNot Nothing)
        End Sub
        Private Sub formController_NodeDeleted(sender As Object, e As EventArgs)
            Me.ctrCMS_objDetalles_ELIMINAR_RENGLONES.Visible = False
        End Sub
        ''' <summary>
        ''' An edit adds the quantity box's value to the row's quantity rather than replacing it,
        ''' then recomputes the total cost from the row's cost. For example, 4 plus 2 at a cost of
        ''' 10 gives 6 and 60. The node is selected first because the following SetColumnaValue and
        ''' GetColumnaValue calls take no node argument.
        ''' </summary>
        Private Sub formController_NodeEdited(ByRef Node As Node, ByRef Cancel As Boolean)
            Dim dblCantidadTotal As Double = CDbl(objDetalles.GetColumnaValue(Node, DB_CANTIDAD)) + Me.txtCantidad.Value
            Me.objDetalles.SelectedNode = Node
            Me.objDetalles.SetColumnaValue(DB_CANTIDAD, dblCantidadTotal)
            Me.objDetalles.SetColumnaValue(Database.Módulos.Inventarios.Artículos.Registro.DB_TOTAL_COSTO, dblCantidadTotal * CDbl(objDetalles.GetColumnaValue(DB_COSTO)))

            Me.objDetalles.SelectedNode.EnsureVisible()

            ' Cancel goes back ByRef as True once the row has been updated here.
            Cancel = True
            Modificado = True
            FormularioAcción = FormularioAcciónEnum._5_Modificar_Registro
            SetControlStatus()
        End Sub
        Private Sub formController_SelectionAfterChange(ByVal sender As System.Object, ByVal e As System.EventArgs)

            ' Supplier search is enabled only in modify mode with exactly one row selected.
            Me.ctrBuscarProveedores.Enabled = (Me.FormularioAcción = FormularioAcciónEnum._5_Modificar_Registro AndAlso Me.objDetalles.SelectedNodes.Count = 1)

        End Sub
        ''' <summary>
        ''' For the folio box, ButtonCustom is pressed when the text is the default search value and
        ''' that button is enabled; otherwise ButtonCustom2 is pressed. The article box always
        ''' presses ButtonCustom.
        ''' </summary>
        Private Sub formController_BuscarRegistro(ByVal sender As System.Object)


            Select Case True

                Case sender Is txtFolio
                    If txtFolio.Text = Constantes.ValorPredeterminadoBusquedas AndAlso txtFolio.ButtonCustom.Enabled Then
                        txtFolio.PerformButtonCustomClick()

                    Else
                        txtFolio.PerformButtonCustom2Click()

                    End If

                Case sender Is txtBuscarArtículo
                    txtBuscarArtículo.PerformButtonCustomClick()

            End Select

        End Sub
        ''' <summary>
        ''' The three guards skip the folio box when its ButtonCustom is disabled, and skip the
        ''' article and price boxes when their ButtonCustom2 is disabled. These members are read
        ''' late bound from the sender.
        ''' </summary>
        Private Sub formController_LoadRegistro(ByVal sender As System.Object, ByVal e As System.EventArgs)

            If Not (sender Is txtFolio AndAlso Not sender.ButtonCustom.Enabled) Then
                If Not (sender Is txtBuscarArtículo AndAlso Not sender.ButtonCustom2.Enabled) Then
                    If Not (sender Is txtPrecio AndAlso Not sender.ButtonCustom2.Enabled) Then

                        If sender Is txtFolio AndAlso txtFolio.Text.Trim.Length = 0 Then
                            ' An empty folio opens a document search filtered on the code of the
                            ' selected movement type. A found document is shown in consult mode
                            ' and focus moves to the details.
                            objRegistro = CType(Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.INVDOC, ModificadoresSqlEnum.Where, DB_TIPO_MOVIMIENTO, CInt(cmbTipoMovimiento.SelectedItem.Código), Constantes.ValorPredeterminadoBusquedas, False), Documentos.Registro)
                            If objRegistro IsNot Nothing Then
                                formController_ObjetoSeleccionado(txtFolio, objRegistro)
                                txtFolio.RegistroSeleccionado = objRegistro
                                formController_ChangeValue(sender, EventArgs.Empty)
                                FormularioAcción = FormularioAcciónEnum._12_Consultar_Registro
                                SetControlStatus()
                                objDetalles.Focus()
                                Exit Sub
                            End If


                        ElseIf sender Is txtBuscarArtículo AndAlso txtBuscarArtículo.Text.Trim.Length = 0 Then
                            ' An empty article box opens an article search filtered on DB_Status
                            ' 0. The result is routed through ObjetoSeleccionado as if it had been
                            ' chosen in the box.
                            Dim objSeleccionado As Object = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.INVART, ModificadoresSqlEnum.Where, DB_Status, 0, Constantes.ValorPredeterminadoBusquedas, False)
                            If objSeleccionado IsNot Nothing Then
                                txtBuscarArtículo.RegistroSeleccionado = objSeleccionado
                                formController_ObjetoSeleccionado(txtBuscarArtículo, objSeleccionado)
                                formController_ChangeValue(sender, EventArgs.Empty)
                                Exit Sub
                            End If


                        ElseIf sender Is txtPrecio Then
                            Dim objListaDePrecios As ListaDePrecios.Registro = New ListaDePrecios.Registro
                            objListaDePrecios.Código = 1
                            objListaDePrecios.Artículo = txtBuscarArtículo.RegistroSeleccionado.Código
                            ' The list price is stored without tax, reversing the tax added when
                            ' the article was selected. For example, 116 typed with a Factor of 16
                            ' stores 100. Code 1 sets which list entry is written.
                            objListaDePrecios.Precio = txtPrecio.Value / (1 + (TasasDeImpuesto(CType(txtBuscarArtículo.RegistroSeleccionado, Database.Módulos.Inventarios.Artículos.Registro).ImpuestoDeVenta - 1).Factor / 100))

                            ' RegistroOriginal carries the same keys with the article's current
                            ' price, beside the new value.
                            objListaDePrecios.RegistroOriginal = New ListaDePrecios.Registro
                            objListaDePrecios.RegistroOriginal.Código = 1
                            objListaDePrecios.RegistroOriginal.Artículo = txtBuscarArtículo.RegistroSeleccionado.Código
                            objListaDePrecios.RegistroOriginal.Precio = txtBuscarArtículo.RegistroSeleccionado.Precio

                            Me.Cursor = Windows.Forms.Cursors.WaitCursor
                            Try
                                objListaDePrecios.UpdateRecord()
                            Catch ex As Exception
                                Me.Cursor = Windows.Forms.Cursors.Default
                                ' A failure shows a generic message. Execution goes on, and Tab is
                                ' still sent afterwards.
                                Mensajes.ShowErrorMessage(New Exception("Error al actualizar los datos del archivo base"), Me, Constantes.MensajeErrorInesperado)
                            End Try
                            Me.Cursor = Windows.Forms.Cursors.Default


                            ' The Tab moves focus past the price box once the update has run.
                            SendKeys.Send(Constantes.Tabulador)
                            Exit Sub

                        Else
                            ' Remaining cases lock the controls, show progress and hand the load
                            ' to the background worker. The folio box asks for GetRegistro and the
                            ' article box for GetArtículo.
                            BloquearControles(True)
                            ChangeProgresoControl(True, True)

                            ChangeNotificación(Constantes.MensajeBuscandoInformación)
                            Me.Refresh()

                            Dim hWft_BackgroundWorker__Argumentos As BackgroundWorker.Argumentos = Nothing

                            Select Case True

                                Case sender Is txtFolio
                                    hWft_BackgroundWorker__Argumentos = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}

                                Case sender Is txtBuscarArtículo
                                    hWft_BackgroundWorker__Argumentos = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GetArtículo}
                            End Select

                            If hWft_BackgroundWorker__Argumentos IsNot Nothing Then
                                ' If the worker is already busy, the request is dropped rather
                                ' than queued.
                                If Not bkwJALRINIX.IsBusy Then

                                    bkwJALRINIX.RunWorkerAsync(hWft_BackgroundWorker__Argumentos)

                                End If
                            End If
                        End If

                    End If
                End If
            End If


        End Sub
        Private Sub formController_SiguienteFolio(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' Only the folio box asks, and only while it takes input (ChangeValue passes every box here).
            If sender IsNot txtFolio OrElse Not sender.Enabled OrElse Not sender.ButtonCustom2.Enabled Then Exit Sub

            ' Locks the form and asks the background worker for the next folio. Nothing starts if
            ' the worker is busy.
            BloquearControles(True)
            ChangeProgresoControl(True, True)

            ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Me.Refresh()

            Dim hWft_BackgroundWorker__Argumentos As BackgroundWorker.Argumentos = Nothing

            Select Case sender Is txtFolio

                Case True
                    hWft_BackgroundWorker__Argumentos = New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio}

            End Select

            If hWft_BackgroundWorker__Argumentos IsNot Nothing Then
                If Not bkwJALRINIX.IsBusy Then

                    bkwJALRINIX.RunWorkerAsync(hWft_BackgroundWorker__Argumentos)

                End If
            End If

        End Sub
        Private Sub formController_VisualRegistro(ByVal sender As System.Object, ByVal e As System.EventArgs)

            ' For text boxes, the status bar shows the typed length and MaxLength joined by a
            ' constant separator. The bar is laid out again only when the counter first becomes
            ' visible.
            Select Case TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX
                Case True
                    Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.Textos7ª1 & FormatNumber(sender.MaxLength, 0)
                    If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                        Me.ctrStatusBarCaracteresDisponibles.Visible = True
                        Me.ctrStatusBar.RecalcLayout()

                    End If

            End Select

            ' Entering a quantity or article box that holds a changed value switches the form
            ' action to modify mode. SetControlStatus is not called here.
            If CBool(sender.RegistroModificado) AndAlso (sender Is txtCantidad OrElse sender Is txtBuscarArtículo) Then
                FormularioAcción = FormularioAcciónEnum._5_Modificar_Registro
            End If
        End Sub
        ''' <summary>
        ''' Hides the character counter when a control is left, re-laying out the status bar only if
        ''' it was showing.
        ''' </summary>
        Private Sub formController_EndVisualRegistro(ByVal sender As System.Object, ByVal e As System.EventArgs)

            If Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = False
                Me.ctrStatusBar.RecalcLayout()


            End If
        End Sub
        Private Sub formController_ChangeValue(ByVal sender As System.Object, ByVal e As System.EventArgs)

            ' Only senders whose AccessFastControls is true update the form state. The folio check
            ' below runs for every sender.
            If CBool(sender.AccessFastControls) Then
                ' The cost column and cost box follow the movement type only when
                ' ModificarCostoEnEntradas is set. They are visible for SumarAlSaldo and hidden
                ' otherwise; without that setting their visibility is left as it is.
                If ConfiguraciónInventarios.ModificarCostoEnEntradas Then
                    Me.ctrTableLayoutPanelHeader_Costo.Visible = cmbTipoMovimiento.SelectedItem.Tipo = TipoMovimientosEnum.SumarAlSaldo
                    Me.txtCosto.Visible = cmbTipoMovimiento.SelectedItem.Tipo = TipoMovimientosEnum.SumarAlSaldo

                End If

                Modificado = True

                Select Case TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX
                    Case True
                        Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.Textos7ª1 & FormatNumber(sender.MaxLength, 0)
                End Select

                ChangeNotificación("Buscando Información...")

                ' Saving needs modify mode, a folio other than the default search value, and at
                ' least one detail row. For example, modify mode with a folio but no rows leaves
                ' the save button disabled.
                CanSave = FormularioAcción = FormularioAcciónEnum._5_Modificar_Registro
                CanSave = CanSave AndAlso Me.txtFolio.Text.Trim <> Constantes.ValorPredeterminadoBusquedas
                CanSave = CanSave AndAlso Me.objDetalles.Nodes.Count > 0
                Me.ctrStatusBarCtl_Guardar.Enabled = CanSave
            End If

            ' formController_SiguienteFolio acts only for the folio box.
            formController_SiguienteFolio(sender, e)


        End Sub


#End Region


    End Class
End Namespace
