' Handles the point-of-sale document form's action buttons in one click handler, choosing the
' branch by comparing the sender's reference against each button. Charging collects amounts from
' the Pago dialog, or zeros for customers forced onto credit, and checks them against the
' underpayment rules. It then builds the document record in the form field objRegistro and passes
' the save to the Segundo_Plano background worker. Pending tickets are kept as XML in Temporales
' records, filtered by branch, cash register and name, and are stored, reloaded, renamed or
' deleted there. Many other branches check AccionesEspeciales or MostrarAdvertenciaInversa, then
' launch another application through EjecutaAplicación between a wait cursor and status
' notifications.
Imports DevComponents.AdvTree
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.DateTimeFunctions
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Configuración
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Configuración
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Formularios.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Formularios.Configuración
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    Inherits CatalogForm

    ''' <summary>
    ''' Shared handler for the toolbar and menu buttons. Each button is matched by reference, so a
    ''' sender that matches no Case does nothing.
    ''' </summary>
    Private Sub ToolStripButtonAcciones_Click(sender As Object, e As EventArgs)

        ' sender is typed Object, so Visible is read by late binding. Clicks that reach the
        ' handler from a hidden button are ignored before any branch runs.
        If Not sender.Visible Then Exit Sub
        ' Select Case True runs the first Case whose "sender Is" test holds. Each button therefore
        ' maps to exactly one branch.
        Select Case True
            Case sender Is ButtonCobrar
                ' -1 marks an amount as not entered, which is different from 0. The credit-only
                ' path below sets every amount to 0, so later checks can tell "no payment
                ' captured" apart from "paid nothing on credit".
                Dim dblPagoEfectivo As Double = -1
                Dim dblPagoTarjeta As Double = -1
                Dim dblPagoTransferencia As Double = -1
                Dim dblPagoDébito As Double = -1
                Dim dblPagoCambio As Double = -1
                Dim dteTiempoGrabado As Date
                '----Pago normal
                If Not Actual.ParámetrosEspeciales.Parámetros.Contains(Constantes.ParámetrosEspeciales_VENCLI_CréditoObligado) Then
                    With New Pago
                        .HelpId = HelpId
                        ' TotalVenta receives the FormatNumber text of the document total. The
                        ' dialog works from that formatted value.
                        .TotalVenta = FormatNumber(ImporteTextBox.Value)
                        .PagoTotalPorDefault = ConfiguraciónActual.PagoTotalDefault
                        ' The amounts are copied only when the dialog returns Yes. Any other
                        ' result leaves all of them at -1.
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then

                            'Se hizo pago
                            dblPagoEfectivo = .PagoEfectivo
                            dblPagoTarjeta = .PagoTarjeta
                            dblPagoTransferencia = .PagoTransferencia
                            dblPagoDébito = .PagoDébito
                            dblPagoCambio = .PagoCambio

                        End If
                        ' Dispose runs inside the With block after the amounts have been read into
                        ' locals, so the values survive the dialog's disposal.
                        .Dispose()
                    End With

                    ' A cancelled dialog leaves every amount at -1 and exits here, before this check.
                    If dblPagoEfectivo = -1 AndAlso dblPagoTarjeta = -1 AndAlso dblPagoDébito = -1 AndAlso dblPagoTransferencia = -1 Then Exit Sub
                    ' Underpayment check. With a total of 100 and payments of 60 cash plus 30
                    ' card, the sum of 90 is short. The sale then continues only if the
                    ' PagoMenorAImporte special action is granted or MostrarAdvertenciaInversa is
                    ' true; otherwise the handler exits silently.
                    If dblPagoEfectivo + dblPagoTarjeta + dblPagoDébito + dblPagoTransferencia < ImporteTextBox.Value Then
                        If Not AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_Cobrar_PagoMenorAImporte) AndAlso
                            Not MostrarAdvertenciaInversa Then
                            Exit Sub
                        End If
                    End If
                Else
                    ' Forced-credit customers get every amount set to 0. The sum is then 0, so the
                    ' record is saved with Pago set to Nothing and no payment date.
                    dblPagoEfectivo = 0
                    dblPagoTarjeta = 0
                    dblPagoTransferencia = 0
                    dblPagoDébito = 0
                    dblPagoCambio = 0
                End If
                If dblPagoEfectivo = -1 AndAlso dblPagoTarjeta = -1 AndAlso dblPagoDébito = -1 AndAlso dblPagoTransferencia = -1 Then Exit Sub
                ' The general (walk-in) customer is identified by matching Actual.Código to
                ' TicketsClienteGeneral.Código. For that customer an underpayment is refused with
                ' a message unless the client-general special action allows it.
                If Actual.Código = TicketsClienteGeneral.Código Then
                    If Not AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_Cobrar_PagoMenorAImporteClienteGeneral) Then
                        ' The sum of Double amounts is compared with the FormatNumber string,
                        ' which Visual Basic converts back to a number. Paying 80 on a total of
                        ' 100 shows the message and stops the charge.
                        If dblPagoEfectivo + dblPagoTarjeta + dblPagoDébito + dblPagoTransferencia < FormatNumber(ImporteTextBox.Value) Then
                            Mensajes.Show(Constantes.PagoMenorAImporteClienteGeneral, Me,
                                          modPagoMenorAImporteClienteGeneral, True, windows.forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxDefaultButton.Button1, False,
                                          modDocumentoYaExisteCódigo, True, Nothing, 0)
                            Exit Sub
                        End If
                    End If
                ElseIf AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_Cobrar_SoloPagoTotalDeCliente) Then
                    If Not Actual.ParámetrosEspeciales.Parámetros.Contains(Constantes.ParámetrosEspeciales_VENCLI_CréditoObligado) Then
                        If dblPagoEfectivo + dblPagoTarjeta + dblPagoDébito + dblPagoTransferencia < FormatNumber(ImporteTextBox.Value) Then
                            Mensajes.Show(Constantes.PagoMenorAImporteCliente, Me,
                                          modPagoMenorAImporteClienteGeneral, True, windows.forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxDefaultButton.Button1, False,
                                          modDocumentoYaExisteCódigo, True, Nothing, 0)
                            Exit Sub
                        End If
                    End If
                End If
                '----Fin pago normal

                If Licencia.EsRestaurante Then
                    ' Restaurant licences print the preparation ticket before saving, and only
                    ' when fhm is set.
                    If fhm IsNot Nothing Then
                        Módulos.Restaurantes.ImprimeTicketPreparación(Me, abjRenglonesPreparación, ConfiguraciónCaja.ConfiguraciónPreparación, fhm, Referencia)
                    End If
                End If

                ' Controls are locked and the progress indicator shown before the background save.
                ' Refresh repaints the form immediately, because the rest of the work leaves the
                ' UI thread.
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Refresh()

                ' One timestamp is taken and reused for the document date, the remission and the
                ' payment, so all three match.
                dteTiempoGrabado = Now
                ' If the clock has moved past the document's day, the time is pinned to the last
                ' second of FechaHora's day. For example, FechaHora on the 10th and Now at 00:05
                ' on the 11th gives 23:59:59 on the 10th.
                If Not dteTiempoGrabado.Day = FechaHora.Day Then
                    dteTiempoGrabado = New Date(FechaHora.Year, FechaHora.Month, FechaHora.Day, 23, 59, 59)
                End If
                ' The record is built in the form field objRegistro rather than a local variable.
                ' The worker arguments below carry only the operation.
                objRegistro = New Global.ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos.Registro
                With objRegistro
                    ' The working branch is copied into .Sucursal through Clonar instead of being
                    ' assigned by reference.
                    VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                    .ReferenciaTipo = 3
                    ' ReferenciaFolio and Folio are both set to ReferenciaUnica, and
                    ' ReferenciaTipo is fixed at 3.
                    .ReferenciaFolio = ReferenciaUnica
                    .Caja = Caja
                    .Tipo = ComboBoxMovimiento.SelectedItem
                    .Folio = ReferenciaUnica
                    .Fecha = dteTiempoGrabado
                    .Nombre = Referencia
                    .PagoEfectivo = dblPagoEfectivo
                    .PagoTarjeta = dblPagoTarjeta
                    .PagoDébito = dblPagoDébito
                    .PagoTransferencia = dblPagoTransferencia
                    .PagoCambio = dblPagoCambio

                    'Recupero datos de la remisión
                    objRegistro.Remisión = DetalleMovimiento(dteTiempoGrabado)
                    objRegistro.Remisión.Vendedor = VendedorSeleccionado

                    ' A payment record and payment date exist only when something was paid. A sum
                    ' of 0 leaves Pago as Nothing.
                    If (dblPagoEfectivo + dblPagoTarjeta + dblPagoDébito + dblPagoTransferencia) > 0 Then
                        objRegistro.Remisión.FechaDePago = dteTiempoGrabado
                        'Armo registro de pago:
                        objRegistro.Pago = CobroMovimiento(dteTiempoGrabado, (dblPagoEfectivo + dblPagoTarjeta + dblPagoDébito + dblPagoTransferencia) - dblPagoCambio)
                        objRegistro.Pago.PagoEfectivo = dblPagoEfectivo
                        objRegistro.Pago.PagoTarjeta = dblPagoTarjeta
                        objRegistro.Pago.PagoDébito = dblPagoDébito
                        objRegistro.Pago.PagoTransferencia = dblPagoTransferencia
                        objRegistro.Pago.PagoCambio = dblPagoCambio
                        ' The largest non-cash amount decides FormaDePago. Debit also maps to
                        ' modTarjeta. On a tie, such as 200 card and 200 transfer, both the card
                        ' and transfer tests pass, and the later transfer line wins. With cash
                        ' only, none of these lines runs and the form of payment keeps the value
                        ' CobroMovimiento gave it.
                        If dblPagoTarjeta > 0 AndAlso dblPagoTarjeta >= dblPagoTransferencia AndAlso dblPagoTarjeta >= dblPagoDébito Then objRegistro.Pago.FormaDePago.Código = modTarjeta
                        If dblPagoDébito > 0 AndAlso dblPagoDébito >= dblPagoTransferencia AndAlso dblPagoDébito >= dblPagoTarjeta Then objRegistro.Pago.FormaDePago.Código = modTarjeta
                        If dblPagoTransferencia > 0 AndAlso dblPagoTransferencia >= dblPagoTarjeta AndAlso dblPagoTransferencia >= dblPagoDébito Then objRegistro.Pago.FormaDePago.Código = modTransferencia
                    Else
                        objRegistro.Pago = Nothing
                    End If

                End With

                ' The save itself runs on Segundo_Plano with the GrabandoInformación operation. If
                ' the worker is already busy, the handler exits without starting a second save.
                Dim objArgumentos As New BackgroundWorker.Argumentos
                With objArgumentos
                    .Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                    If Not Segundo_Plano.IsBusy Then
                        Segundo_Plano.RunWorkerAsync(objArgumentos)
                    Else
                        Exit Sub
                    End If
                End With

            Case sender Is ButtonCancelar
                ' Setting DialogResult on a form shown modally closes it with Cancel.
                DialogResult = Windows.Forms.DialogResult.Cancel
            Case sender Is ButtonGuardarCotización

                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeEsperando)
                Refresh()

                ' strComentarios is seeded with ReferenciaUnica so the comparison after the call
                ' can detect whether the comments application returned different text.
                Dim strComentarios = ReferenciaUnica
                strComentarios = EjecutaAplicación(AplicacionesEnum.NPCOMENTARIOS, Constantes.AccionComentarios,
                                                   Me, DatabaseAcciónEnum.Desconocida, False,
                                                   New Referencias With {.Objeto = ReferenciaUnica, .ObjetoAdicional = 1000, .Nombre = Lista.GetColumnaValue(Lista.SelectedNode, Constantes.ColumnaReferencia)})
                ChangeNotificación(Constantes.MensajeListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = windows.forms.Cursors.Default
                ' A comment row, tagged 1000, is added to the list only when the comments
                ' application returned something other than the seed value.
                If Not strComentarios = ReferenciaUnica Then Lista.AddComentario(Constantes.ColumnaReferencia, strComentarios, True, 1000)
                ' After a comment is stored, the form switches to Modificar and relocates the
                ' current node before focus returns to BotónNuevo.
                FormularioAcción = FormularioAcciónEnum.Modificar
                BuscarNodoActual()
                BotónNuevo.Focus()

            Case sender Is ButtonMostrarTicket 'Comentarios
                ' Row comments apply only under a restaurant licence, with preparation rows
                ' present and exactly one list row selected.
                If Licencia.EsRestaurante AndAlso abjRenglonesPreparación.Count > 0 AndAlso Lista.SelectedNodes.Count = 1 Then
                    For Each objItem In abjRenglonesPreparación
                        ' The preparation row is matched by its node's index against the selected
                        ' index. The comments application is seeded with the row's current
                        ' comment, its result replaces that comment, and only the first match is
                        ' changed.
                        If objItem.Nodo.Index = Lista.SelectedIndex Then
                            objItem.Comentario = EjecutaAplicación(AplicacionesEnum.NPCOMENTARIOS, Constantes.AccionComentariosRenglón,
                                                                   Me, DatabaseAcciónEnum.Desconocida, False,
                                                                   New Referencias With {.Objeto = objItem.Comentario, .ObjetoAdicional = 100, .Nombre = Lista.GetColumnaValue(Lista.SelectedNode, Constantes.ColumnaReferencia)})
                            Exit For
                        End If
                    Next
                End If
                BotónBorrar.Focus()

            ' The cell opens only with the PermitirEditarCantidadProdPrecio special action or a
            ' true MostrarAdvertenciaInversa.
            Case sender Is ButtonPassword
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_PermitirEditarCantidadProdPrecio) OrElse
                    MostrarAdvertenciaInversa Then
                    ' Opens cell 4 of the selected row for editing, when a row is
                    ' selected.
                    If Lista.SelectedNode IsNot Nothing Then Lista.SelectedNode.BeginEdit(4)
                End If
            Case sender Is ButtonComentarios
                ' This branch checks the PermitirEditarCantidadProdExistencia action rather than
                ' the price-edit one used just above.
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_PermitirEditarCantidadProdExistencia) OrElse
                    MostrarAdvertenciaInversa Then
                    ' Opens cell 7 of the selected row for editing, under the existence-edit
                    ' permission, when a row is selected.
                    If Lista.SelectedNode IsNot Nothing Then Lista.SelectedNode.BeginEdit(7)
                End If

            Case sender Is ButtonVerPrecios
                Cursor = Cursors.WaitCursor
                ChangeNotificación(Constantes.MensajeEsperando)

                ' ButtonVerPrecios launches INVART, and ButtonPVInventarios below launches
                ' INVVERPRE with the customer's price list. Both use the AltaMensual action.
                EjecutaAplicación(AplicacionesEnum.INVART, ReferenciaUnica, Me, DatabaseAcciónEnum.AltaMensual, False, Nothing)

                ChangeNotificación(Constantes.MensajeListo)
                Cursor = Cursors.Default

            Case sender Is ButtonPVInventarios
                Cursor = Cursors.WaitCursor
                ChangeNotificación(Constantes.MensajeEsperando)

                EjecutaAplicación(AplicacionesEnum.INVVERPRE, ReferenciaUnica, Me, DatabaseAcciónEnum.AltaMensual, False,
                                  New Referencias With {.Objeto = Actual.ListaDePrecios})

                ChangeNotificación(Constantes.MensajeListo)
                Cursor = Cursors.Default

            Case sender Is ButtonBuscarCliente
                Cursor = Cursors.WaitCursor
                ChangeNotificación(Constantes.MensajeEsperando)
                ' Users with the VerDetallesDeCliente action get VENCLISMALL; everyone else gets
                ' VENCLI in query mode.
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_VerDetallesDeCliente) Then
                    EjecutaAplicación(AplicacionesEnum.VENCLISMALL, ReferenciaUnica, Me, DatabaseAcciónEnum.Consultar, False, Nothing)
                Else
                    EjecutaAplicación(AplicacionesEnum.VENCLI, ReferenciaUnica, Me, DatabaseAcciónEnum.Consultar, False, Nothing)
                End If

                ChangeNotificación(Constantes.MensajeListo)
                Cursor = Cursors.Default

            Case sender Is ButtonSeleccionarCliente
                Cursor = Cursors.WaitCursor
                ChangeNotificación(Constantes.MensajeEsperando)

                ' The customer search includes inactive records. Its last argument is true when
                ' the application's special parameters allow charging from other branches. The
                ' result is cast to a customer record, and a Nothing result (no choice made)
                ' leaves the current customer unchanged.
                Dim objCliente = CType(Búsquedas.BuscarRegistro(Me, AplicacionesEnum.VENCLI, Global.ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.MostrarInactivos,
                                                                Constantes.FiltroBúsquedaClientes, 0, ReferenciaUnica,
                                                                RegistroAplicación.ParámetrosEspeciales.Contains(Constantes.ParámetrosEspeciales_VTA_CobrarDeOtrasSucursales)), Clientes.Registro)

                If Not objCliente Is Nothing Then
                    AsignarCliente(objCliente)
                End If

                ChangeNotificación(Constantes.MensajeListo)
                Cursor = Cursors.Default

            ' Despite the button's name, this branch stores the current ticket as a pending
            ' Temporales record. Restaurant licences print the preparation ticket first.
            Case sender Is ButtonImprimirTicket
                If Licencia.EsRestaurante Then
                    Módulos.Restaurantes.ImprimeTicketPreparación(Me, abjRenglonesPreparación, ConfiguraciónCaja.ConfiguraciónPreparación, fhm, Referencia)
                End If
                Cursor = Cursors.WaitCursor

                ' DetalleMovimiento runs here with the current time before XMLNuevo, and its
                ' return value is discarded.
                DetalleMovimiento(Now)

                ' The ticket content is kept as the XML text from XMLNuevo, together with branch,
                ' cash register and the Referencia name.
                Dim info = XMLNuevo()
                Try
                    Dim rec As New Temporales.Registro
                    With rec
                        .Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código
                        .Caja = Caja
                        .Nombre = Referencia
                        .Información = info.ToString
                        .AddRecord()
                    End With
                    info = Nothing
                    ' After the record is saved, the form passes through Guardar and then
                    ' Consultar, relocating the current node each time. Focus finally returns to
                    ' the movement combo box.
                    FormularioAcción = FormularioAcciónEnum.Guardar
                    Call BuscarNodoActual()
                    FormularioAcción = FormularioAcciónEnum.Consultar
                    BuscarNodoActual()
                    ComboBoxMovimiento.Focus()
                Catch ex As Exception
                    info = Nothing
                    Cursor = Cursors.Default
                    ' Errors whose message starts with DocumentoYaExiste show that label followed
                    ' by the ticket name. Any other error shows its raw message.
                    If ex.Message.StartsWith(Constantes.DocumentoYaExiste) Then
                        Mensajes.Show(Constantes.DocumentoYaExisteLabel & Referencia, Me, modDocumentoYaExiste, True, windows.forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxDefaultButton.Button1, False, modDocumentoYaExisteCódigo, True, Nothing, 0)
                    Else
                        Mensajes.Show(ex.Message, Me, modDocumentoYaExiste, True, windows.forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxDefaultButton.Button1, False, modDocumentoYaExisteCódigo, True, Nothing, 0)
                    End If
                End Try
                Cursor = Cursors.Default

            Case sender Is ButtonSeleccionarTicket
                Dim objTicketSeleccionado As Temporales.Registro = Nothing
                Dim objColección As New Temporales.Colección
                Try
                    ' Loads the pending tickets for this branch and cash register. The column
                    ' Campos returns with no argument is compared to the branch code, and
                    ' SqlCondicionesListadoTemporales adds the remaining conditions.
                    objColección.FillRecords(New Parámetros With {.Where = Campos(Of Temporales.Registro.CamposEnum)() & " = '" & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & "' AND " &
                                           Campos(Of Temporales.Registro.CamposEnum)(Temporales.Registro.CamposEnum.Caja) & " = '" & Caja & "'" & Constantes.SqlCondicionesListadoTemporales})
                Catch ex As Exception
                    Cursor = Cursors.Default
                    Mensajes.Show(ex.Message, Me, modDocumentoYaExiste, True, windows.forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxDefaultButton.Button1, False, modDocumentoYaExisteCódigo, True, Nothing, 0)
                    Exit Sub
                End Try

                ' With no pending tickets nothing happens. With one, it is taken directly without
                ' a dialog. With several, the user picks in SeleccionarTicket, and cancelling
                ' leaves the form as it was.
                If objColección.Count = 0 Then
                    objColección = Nothing
                    Exit Sub
                ElseIf objColección.Count = 1 Then
                    objTicketSeleccionado = objColección.Item(0)
                Else
                    ChangeNotificación(Constantes.MensajeEsperandoSelecciónTicket)
                    With New SeleccionarTicket
                        .HelpId = HelpId
                        For Each objTicket In objColección
                            .CargarTicket(objTicket)
                        Next
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
                            objTicketSeleccionado = ._Ticket
                        End If
                        .Dispose()
                    End With
                    If objTicketSeleccionado Is Nothing Then
                        Exit Sub
                    End If
                End If
                ' The ticket name becomes Referencia. A ticket with non-empty XML is then deleted
                ' from the pending table, and any delete error is swallowed so the reload still
                ' proceeds.
                Referencia = objTicketSeleccionado.Nombre
                If XMLNoVacía(objTicketSeleccionado.Información) Then
                    Try
                        objTicketSeleccionado.DeleteRecord()
                    Catch ex As Exception
                    End Try
                End If
                ' In Modificar mode BuscarNodoActual and PonerReferencia reload the form for the
                ' chosen Referencia. The last list row is then selected and scrolled into view.
                FormularioAcción = FormularioAcciónEnum.Modificar
                BuscarNodoActual()
                PonerReferencia()

                If Lista.Nodes.Count > 0 Then
                    Lista.SelectedNode = Lista.Nodes(Lista.Nodes.Count - 1)
                    Lista.SelectedNode.EnsureVisible()
                End If
                ' The customer-search handler is called directly, with BotónNuevo passed as
                ' sender.
                BotónBuscarCliente_Click(BotónNuevo, System.EventArgs.Empty)

            Case sender Is ButtonPVVerCliente
                Cursor = Cursors.WaitCursor
                ChangeNotificación(Constantes.MensajeGenerandoReporte)
                ' After the report is generated, ButtonImprimirTicket's click is triggered, so the
                ' ticket is stored exactly as in that branch.
                GenerarReporteTickets()
                ButtonImprimirTicket.PerformClick()
                ChangeNotificación(Constantes.MensajeListo)
                Cursor = Cursors.Default
            Case sender Is ButtonNombreTicket
                ChangeNotificación(Constantes.MensajeEsperandoNombreReferencia)
                ' The rename dialog starts from the current Referencia. Only a non-null name that
                ' differs from it goes on to the duplicate check.
                Dim strReferencia = Referencia
                With New NombreTicket
                    .HelpId = HelpId
                    .Caja = Caja
                    .Referencia = strReferencia
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
                        strReferencia = .Referencia
                    End If
                    .Dispose()
                End With
                If Not strReferencia Is Nothing AndAlso Not strReferencia = Referencia Then
                    Dim objTicket As Temporales.Registro = New Temporales.Registro
                    Try
                        ' Looks up a pending ticket with the requested name in this branch and
                        ' cash register. Backslashes are doubled and single quotes doubled, so
                        ' O'Neil is searched as O''Neil.
                        objTicket.FillRecord(New Parámetros With {.Where = Campos(Of Temporales.Registro.CamposEnum)() & " = '" & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & "' AND " &
                                             Campos(Of Temporales.Registro.CamposEnum)(Temporales.Registro.CamposEnum.Caja) & " = '" & Caja & "' AND " & Campos(Of Temporales.Registro.CamposEnum)(Temporales.Registro.CamposEnum.Nombre) & " = '" &
                                             strReferencia.Replace("\", "\\").Replace("'", "''") & "'" &
                                             Constantes.SqlCondicionesListadoTemporales})
                        ' The new name is accepted only when the record loaded has Nombre equal to
                        ' ReferenciaUnica. It is stored upper-cased, so "mesa 4" becomes
                        ' Referencia "MESA 4" and the label reads modNuevoTicket followed by ":
                        ' MESA 4". Otherwise the name-already-exists message is shown.
                        If objTicket.Nombre = ReferenciaUnica Then
                            TextBoxEditarNombre.Text = modNuevoTicket & ": " & strReferencia.ToUpper
                            Referencia = strReferencia.ToUpper
                        Else
                            Mensajes.Show(Constantes.MensajeYaExisteReferencia,
                                          Me, Constantes.MensajeYaExisteReferenciaTitulo,
                                          True, windows.forms.MessageBoxButtons.OK,
                                          Windows.Forms.MessageBoxDefaultButton.Button1,
                                          False, modDocumentoYaExisteCódigo, True, Nothing, 0)
                        End If
                    Catch ex As Exception
                        Cursor = Cursors.Default
                        Mensajes.Show(ex.Message, Me, modDocumentoYaExiste, True, windows.forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxDefaultButton.Button1, False, modDocumentoYaExisteCódigo, True, Nothing, 0)
                        Exit Sub
                    End Try
                End If
            Case sender Is ButtonGenerarReporteTickets
                ' The quick report runs on the background worker as OtrosUsos2, with
                ' AccionesDocumentosReporteRapido as the extra reference. A busy worker makes the
                ' click do nothing after the controls are locked.
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGenerandoReporte)
                Refresh()

                Dim objArgumentos As New BackgroundWorker.Argumentos
                With objArgumentos
                    .Operación = BackgroundWorker.OperacionesEnum.OtrosUsos2
                    .ReferenciaAdicional = Constantes.AccionesDocumentosReporteRapido
                    If Not Segundo_Plano.IsBusy Then
                        Segundo_Plano.RunWorkerAsync(objArgumentos)
                    Else
                        Exit Sub
                    End If
                End With
            Case sender Is ButtonPVHistorialVentasCliente
                Cursor = Cursors.WaitCursor
                ' The sales history form receives the current customer record and uses the
                ' VENCLIHIS help id.
                With New Formularios.Ventas.Historial
                    .objRegistro = Actual
                    .HelpId = AplicacionesEnum.VENCLIHIS.ToString
                    .ShowDialog(Me)
                    .Dispose()
                End With
                Cursor = Cursors.Default

            Case sender Is ButtonPVReimpresionTicket
                ' Group buttons such as this one only expand their drop-down. The actions live in
                ' their sub-buttons.
                If Not ButtonPVReimpresionTicket.Expanded Then ButtonPVReimpresionTicket.Expanded = True
            Case sender Is ButtonCancelarTimbre
                ' Stamp cancellation launches PVTAFACEMI in query mode. It needs its special
                ' action or a true MostrarAdvertenciaInversa.
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_ButtonCancelarTimbre) OrElse
                        MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    EjecutaAplicación(AplicacionesEnum.PVTAFACEMI, ReferenciaUnica, Me, DatabaseAcciónEnum.Consultar, False, Nothing)
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
            Case sender Is ButtonPVCancelarFactura
                ' Invoice cancellation launches PVTAFACCAN in modify mode under the
                ' CancelarFactura action.
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_CancelarFactura) OrElse
                        MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    EjecutaAplicación(AplicacionesEnum.PVTAFACCAN, ReferenciaUnica, Me, DatabaseAcciónEnum.Modificar, False, Nothing)
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
            Case sender Is ButtonPVFacturar
                If Not ButtonPVFacturar.Expanded Then ButtonPVFacturar.Expanded = True

            Case sender Is ButtonPVFacturaci
                ' ButtonPVFacturaci and ButtonPVFacturasCer launch the same PVTAREITIC application
                ' with the same configuration and invoice report. They differ only in Consultar
                ' versus Modificar mode.
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_ButtonGenerarFacturaElectrónica) OrElse
                    MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    EjecutaAplicación(AplicacionesEnum.PVTAREITIC, ReferenciaUnica, Me, DatabaseAcciónEnum.Consultar, False,
                                    New Referencias With {.Objeto = ConfiguraciónActual, .ObjetoAdicional = ConfiguraciónFactura.Reporte})
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
            Case sender Is ButtonPVFacturasCer
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_ButtonGenerarFacturaElectrónica) OrElse
                    MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    EjecutaAplicación(AplicacionesEnum.PVTAREITIC, ReferenciaUnica, Me, DatabaseAcciónEnum.Modificar, False,
                                      New Referencias With {.Objeto = ConfiguraciónActual, .ObjetoAdicional = ConfiguraciónFactura.Reporte})
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
            Case sender Is ButtonPVReimpresionCorte
                ' Reprints of the cash cut and of payments pass the current configuration. The
                ' payment reprint also passes the payment report.
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_ReimpresionCorte) OrElse
                    MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    EjecutaAplicación(AplicacionesEnum.PVTAREICOR, ReferenciaUnica, Me, DatabaseAcciónEnum.AltaMensual, False,
                                      New Referencias With {.Objeto = ConfiguraciónActual})
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
            Case sender Is ButtonPVReimpresionPago
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_ReimpresionPago) OrElse
                    MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    EjecutaAplicación(AplicacionesEnum.PVTAREIPAG, ReferenciaUnica, Me, DatabaseAcciónEnum.AltaMensual, False,
                                      New Referencias With {.Objeto = ConfiguraciónActual, .ObjetoAdicional = ConfiguraciónPago.Reporte})
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If

            Case sender Is ButtonPVEntradasEFAT
                If Not ButtonPVEntradasEFAT.Expanded Then ButtonPVEntradasEFAT.Expanded = True
            Case sender Is ButtonPVCancelarTicket
                ' Ticket cancellation is gated by the ButtonEntradasEFAT special action and opens
                ' PVTATICCAN in modify mode.
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_ButtonEntradasEFAT) OrElse
                    MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    EjecutaAplicación(AplicacionesEnum.PVTATICCAN, ReferenciaUnica, Me, DatabaseAcciónEnum.Modificar, False, Nothing)
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If

            Case sender Is ButtonPVMovimientos
                Cursor = Cursors.WaitCursor
                ChangeNotificación(Constantes.MensajeEsperando)
                ' VENMOV is passed by its enum name, and the configuration's special parameters
                ' take the place ReferenciaUnica has in the other calls.
                EjecutaAplicación(AplicacionesEnum.VENMOV.ToString, ConfiguraciónActual.ParámetrosEspeciales, Me, DatabaseAcciónEnum.Consultar, False, Nothing)
                ChangeNotificación(Constantes.MensajeListo)
                Cursor = Cursors.Default
            Case sender Is ButtonPVRetiroEfectivo
                ' Cash withdrawal and the EF discount below open the same Efectivo dialog,
                ' differing only in _Tipo: SumarAlSaldo here and DescontarDelSaldo there. The
                ' dialog's result is not inspected.
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_RetiroEfectivo) OrElse
                    MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    With New Efectivo
                        .HelpId = HelpId
                        ._Tipo = TipoMovimientosEnum.SumarAlSaldo
                        ._Caja = Caja
                        ._ImpresoraTickets = ImpresoraTickets
                        ._ConfiguraciónReporte = ConfiguraciónActual.ConfiguraciónEfectivo
                        .ShowDialog(Me)
                        .Dispose()
                    End With
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
            Case sender Is ButtonExistenciaGlobal
                Cursor = Cursors.WaitCursor
                ChangeNotificación(Constantes.MensajeEsperando)
                EjecutaAplicación(AplicacionesEnum.INVEXIGLO, ReferenciaUnica, Me, DatabaseAcciónEnum.AltaMensual, False, Nothing)
                ChangeNotificación(Constantes.MensajeListo)
                Cursor = Cursors.Default
            Case sender Is ButtonPVTiposDeCambio
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_TiposDeCambio) OrElse
                    MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    ' Exchange rates open in Actualizar mode. The edited collection is applied to
                    ' the form only when the dialog returns Yes.
                    With New TiposDeCambio
                        .DatabaseAcción = DatabaseAcciónEnum.Actualizar
                        .HelpId = HelpId
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
                            AsignarTiposDeCambio(.objColección)
                        End If
                        .Dispose()
                    End With
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
            Case sender Is ButtonPVDescuentoEF
                If AccionesEspeciales.Contains(Constantes.AccionesEspecialesPuntoDeVenta_AplicarDescuentoEF) OrElse
                    MostrarAdvertenciaInversa Then
                    Cursor = Cursors.WaitCursor
                    ChangeNotificación(Constantes.MensajeEsperando)
                    With New Efectivo
                        .HelpId = HelpId
                        ._Tipo = TipoMovimientosEnum.DescontarDelSaldo
                        ._Caja = Caja
                        ._ImpresoraTickets = ImpresoraTickets
                        ._ConfiguraciónReporte = ConfiguraciónActual.ConfiguraciónEfectivo
                        .ShowDialog(Me)
                        .Dispose()
                    End With
                    ChangeNotificación(Constantes.MensajeListo)
                    Cursor = Cursors.Default
                End If
        End Select
    End Sub

End Class
End Namespace
