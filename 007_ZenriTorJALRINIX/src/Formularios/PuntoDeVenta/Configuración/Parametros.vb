' Point-of-sale parameter screen: it edits the print scripts for tickets, cash cuts (corte),
' payments and cash movements, plus security keys and option switches. Every text change goes
' through Controls_TextChanged, which sets Modificado and recomputes the shared CanPrint and
' CanSave flags that enable the test-print and save buttons. Saving copies the controls into
' objRegistro, encodes the switches into a ParámetrosEspeciales string, and hands the work to
' ctrWorker. Test printing builds in-memory sample documents with consistent totals and prints
' them on the UI thread. A separate path opens a serial port with the test settings and shows its
' reply.
Imports System.IO.Ports
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.GeneradorDeFormularios
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.PuntoDeVenta.Configuración
Partial Public Class Parámetros
    Inherits CatalogForm

#Region "Propiedades"

#End Region

#Region "Métodos"
    ''' <summary>
    ''' Moves focus to the first usable control of the tab just selected, checking Enabled first
    ''' because Focus on a disabled control does not take. Select Case True runs only the first
    ''' branch whose condition is true.
    ''' </summary>
    Private Sub ctrTabControl_TabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged
        Select Case True
            Case e.NewTab Is tabPuntoDeVenta
                If ctrSwitchButtonTicketIniciarFoliaciónDiariamente.Enabled Then ctrSwitchButtonTicketIniciarFoliaciónDiariamente.Focus()

            Case e.NewTab Is tabNotaEntrada
                If ctrSwitchButtonTicketUnoDefault.Enabled Then ctrSwitchButtonTicketUnoDefault.Focus()

            ' For the nested configuration tab, focus goes to the inner tab control, then to the
            ' control of whichever inner page is already selected. An inner page opened earlier
            ' therefore keeps its focus target when the user comes back.
            Case e.NewTab Is tabPuntoDeVentaConfiguración
                If ctrTabControlPuntoDeVenta.Enabled Then ctrTabControlPuntoDeVenta.Focus()
                Select Case True
                    Case ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónTicket
                        If ctrSwitchButtonCorteUsarReportesPDVDeVentas.Enabled Then ctrSwitchButtonCorteUsarReportesPDVDeVentas.Focus()

                    Case ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónCorte
                        If ctrScriptCorte.Enabled Then ctrScriptCorte.Focus()

                    Case ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónPago
                        If ctrScriptPago.Enabled Then ctrScriptPago.Focus()

                    Case ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónEntradaSalida
                        If ctrScriptEntradaSalida.Enabled Then ctrScriptEntradaSalida.Focus()

                End Select

            ' These branches match only when the event's NewTab is one of the nested configuration
            ' pages themselves.
            Case e.NewTab Is tabPuntoDeVentaConfiguraciónTicket
                If ctrScriptTicket.Enabled Then ctrScriptTicket.Focus()

            Case e.NewTab Is tabPuntoDeVentaConfiguraciónCorte
                If ctrScriptCorte.Enabled Then ctrScriptCorte.Focus()

            Case e.NewTab Is tabPuntoDeVentaConfiguraciónPago
                If ctrScriptPago.Enabled Then ctrScriptPago.Focus()

            Case e.NewTab Is tabPuntoDeVentaConfiguraciónEntradaSalida
                If ctrScriptEntradaSalida.Enabled Then ctrScriptEntradaSalida.Focus()

            Case e.NewTab Is tabClavesDeSeguridad
                If ctrTextBoxClavesDeSeguridad.Enabled Then ctrTextBoxClavesDeSeguridad.Focus()

            Case e.NewTab Is tabOtros
                If ctrSwitchButtonVentasConsiderarISREnImporteNetoSobreFactura.Enabled Then ctrSwitchButtonVentasConsiderarISREnImporteNetoSobreFactura.Focus()


        End Select
    End Sub

    ''' <summary>
    ''' The sender is typed as Object, so Text, MaxLength, SelectionStart and SelectionLength are
    ''' resolved by late binding at run time. The caller must pass a control that has these members.
    ''' </summary>
    Private Sub ctrControl_Enter(ByVal sender As Object, ByVal e As EventArgs)

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ' Shows used versus maximum length: 12 characters in a box with MaxLength 50 gives
            ' "12", then Constantes.SiguienteCadena, then "50". FormatNumber with 0 decimals adds
            ' the culture's group separators to large values.
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) &
                                                        Constantes.SiguienteCadena &
                                                        FormatNumber(sender.MaxLength, 0)

            'Encendido del campo de caracteres faltantes
            If ctrStatusBarCaracteresDisponibles.Visible = False Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ' The status bar item was hidden, so the bar must lay out its items again to make
                ' room for it.
                ctrStatusBar.RecalcLayout()
            End If
        End If

        ' Only the ticket, corte and payment script editors get their caret moved to the start
        ' with an empty selection, so entering them does not leave their whole text selected.
        If sender Is ctrScriptTicket OrElse sender Is ctrScriptCorte OrElse sender Is ctrScriptPago Then
            sender.SelectionStart = 0
            sender.SelectionLength = 0
        End If

    End Sub

    ''' <summary>
    ''' Hides the character counter whenever any control loses focus. The next Enter on a text box
    ''' shows it again.
    ''' </summary>
    Private Sub ctrControl_Leave(sender As Object, e As EventArgs)

        'Apagado del campo de caracteres faltantes
        If ctrStatusBarCaracteresDisponibles.Visible = True Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ' Re-lays out the status bar so the space of the hidden item is given back.
            ctrStatusBar.RecalcLayout()
        End If

    End Sub

    ''' <summary>
    ''' Central change handler: marks the form dirty, refreshes the counter, and re-evaluates which
    ''' test and save buttons are allowed.
    ''' </summary>
    Private Sub Controls_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' A call from a thread other than the UI thread is ignored, not marshalled. Changes made
        ' from background work do not mark the form as modified.
        If sender.InvokeRequired Then Exit Sub

        Modificado = True

        'Actualización de la longitud de los controles
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) &
                                                     Constantes.SiguienteCadena &
                                                     FormatNumber(sender.MaxLength, 0)
        End If

        ' The status notification switches to editing mode on every change.
        ChangeNotificación(MensajeEditandoInformación)

        'Validación de que se capturó en los campos
        CanPrint = (ctrComboBoxTicketImpresoraSeleccionada.SelectedIndex > 0)

        ' The base rule needs a ticket printer other than the first list entry. Each inner page
        ' then adds its own condition: its script must not be NuloPorNegocio once trimmed, and for
        ' ticket and payment the matching "use sales reports" switch must be off.
        If ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónTicket Then
            CanPrint = CanPrint AndAlso Not ctrScriptTicket.Text.Trim = NuloPorNegocio AndAlso Not ctrSwitchButtonCorteUsarReportesPDVDeVentas.Value

        ElseIf ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónCorte Then
            ' On the corte page the base rule is replaced rather than narrowed: a chosen corte
            ' printer or a chosen ticket printer is enough. This matches the fallback to the
            ' ticket printer when the test print runs.
            CanPrint = ctrComboBoxCorteImpresoraSeleccionada.SelectedIndex > 0 OrElse
                ctrComboBoxTicketImpresoraSeleccionada.SelectedIndex > 0
            CanPrint = CanPrint AndAlso Not ctrScriptCorte.Text.Trim = NuloPorNegocio

        ElseIf ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónPago Then
            CanPrint = CanPrint AndAlso Not ctrScriptPago.Text.Trim = NuloPorNegocio AndAlso Not ctrSwitchButtonPagoUsarReportesPDVDeVentas.Value

        ElseIf ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónEntradaSalida Then
            CanPrint = CanPrint AndAlso Not ctrScriptEntradaSalida.Text.Trim = NuloPorNegocio

        End If

        ctrBotónImprimeTicketPruebas.Enabled = CanPrint

        ' Port testing needs a port name and a message. The serial settings come from numeric and
        ' list controls, which always hold a value.
        ctrBotónProbarPuerto.Enabled = Not ctrTextBoxPruebasPuerto.Text.Trim = NuloPorNegocio AndAlso
                                        Not ctrTextBoxPruebasMensaje.Text.Trim = NuloPorNegocio

        'Verificación si puede grabar la información
        CanSave = CanEdit AndAlso FormularioAcción = FormularioAcciónEnum.Modificar

        'Activación o desactivación de la opción de salvar la información
        ctrBotónSalvar.Enabled = CanSave

    End Sub

    ''' <summary>
    ''' Dispatches the form's buttons by comparing the sender reference. Late binding on sender
    ''' again requires a control with InvokeRequired.
    ''' </summary>
    Private Sub Controls_Click(sender As Object, ByVal e As EventArgs)

        If sender.InvokeRequired Then Exit Sub

        Select Case True
            Case sender Is ctrBotónSalvar

                'Control de pantalla
                BloquearControles(True)
                ' Controls are locked and the form is repainted before the save starts, so the
                ' user cannot edit values while the worker reads them.
                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGrabandoInformación)
                Refresh()

                'Captura de la estructura
                With objRegistro
                    ' Copies each editor into objRegistro. Text fields are stored as typed, with
                    ' no trimming.
                    .IniciarFoliaciónDiariamente = ctrSwitchButtonTicketIniciarFoliaciónDiariamente.Value
                    .ArtículoFacturación = ctrTextBoxArtículoFacturación.Text
                    .UnoDefault = ctrSwitchButtonTicketUnoDefault.Value
                    .PagoTotalDefault = ctrSwitchButtonTicketPagoTotalDefault.Value
                    .ConfiguraciónTicket = ctrScriptTicket.Text
                    .ConfiguraciónCorte = ctrScriptCorte.Text
                    .ConfiguraciónPago = ctrScriptPago.Text
                    .ConfiguraciónEfectivo = ctrScriptEntradaSalida.Text
                    .ClavesDeSeguridad = ctrTextBoxClavesDeSeguridad.Text
                    ' ParámetrosEspeciales is rebuilt from NuloPorNegocio on every save, then each
                    ' active switch appends its constant in a fixed order: tickets, payments, tax
                    ' on net amount, credit movement. Turning a switch off simply leaves its piece
                    ' out.
                    .ParámetrosEspeciales = NuloPorNegocio

                    'Parámetros espeicales que deben de añadirse
                    If ctrSwitchButtonCorteUsarReportesPDVDeVentas.Value Then _
                        .ParámetrosEspeciales &= ParámetrosEspeciales_PVTA_UsarReporteVentasEnTickets

                    ' With both reporting switches on and the tax switch off, the result is the
                    ' tickets constant directly followed by the payments constant.
                    If ctrSwitchButtonPagoUsarReportesPDVDeVentas.Value Then _
                        .ParámetrosEspeciales &= ParámetrosEspeciales_PVTA_UsarReporteVentasEnPagos

                    ' With all three switches on, the tax-on-net constant follows the two
                    ' reporting constants.
                    If ctrSwitchButtonVentasConsiderarISREnImporteNetoSobreFactura.Value Then _
                        .ParámetrosEspeciales &= ParámetrosEspeciales_PVTA_CalcularImpuestosSobreNeto

                    'Actualización del tipo movimiento a utilizar
                    If ctrComboBoxEntradaSalidaClaveMovimiento.Visible Then _
                        .ParámetrosEspeciales &= ParámetrosEspeciales_PVTA_MovimientoOtorgamientoCrédito &
                            KeySetter &
                            CStr(ctrComboBoxEntradaSalidaClaveMovimiento.SelectedIndex) &
                            KeyGetter
                End With

                'Eliminación de nulos
                If ctrTextBoxConfiguracionNotificacionesHost.Text.Trim.Length = 0 Then ctrTextBoxConfiguracionNotificacionesHost.Text = AvisoReconocimientoHostPorDefault
                ' Empty notification host and remote-control boxes are refilled with their default
                ' values in the controls themselves. They are not written into objRegistro here.
                If ctrTextBoxConfiguracionNotificacionesControlRemoto.Text.Trim.Length = 0 Then ctrTextBoxConfiguracionNotificacionesControlRemoto.Text = AvisoReconocimientoControlRemotoPorDefault

                ' The operation tag tells the worker which task to run. RunWorkerAsync is skipped
                ' while a previous run is still busy.
                Dim args As Argumentos = New Argumentos With {.Operación = OperacionesEnum.GrabandoInformación}
                If Not ctrWorker.IsBusy Then ctrWorker.RunWorkerAsync(args)

            Case sender Is ctrBotónCancelar
                ' Setting DialogResult on a modal form closes it with Cancel.
                DialogResult = Windows.Forms.DialogResult.Cancel

            Case sender Is ctrBotónImprimeTicketPruebas
                ' Test printing runs synchronously on the UI thread between the lock and unlock
                ' calls, so the form stays blocked until the print call returns.
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(MensajeGenerandoReporte)
                Refresh()

                ' The ticket and corte tests share one sample sale. The payment and cash-movement
                ' tests build their own documents below.
                If ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónTicket OrElse ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónCorte Then
                    Dim ventaPrueba = New Database.Módulos.PuntoDeVenta.Documentos.Registro()
                    With ventaPrueba
                        EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                        .Caja = ctrTextBoxCorteCaja.Text
                        .Folio = NuloPorNegocio
                        .Fecha = Now
                        .Nombre = ctrTextBoxÚltimoDigitado.Text
                        ' The payments equal the total plus change: 500 cash + 1000 card = 1500,
                        ' and 1500 − 1160 = 340 change.
                        .PagoEfectivo = 500
                        .PagoTarjeta = 1000
                        .PagoCambio = 340
                        With .Remisión
                            EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                            .Folio = NuloPorNegocio
                            With .Cliente
                                .Código = NuloPorNegocio
                                .NombreFiscal = ctrTextBoxCorteCaja.Text
                                .NombreComercial = ctrTextBoxCorteCaja.Text
                                .RFC = RFC_Generico
                            End With

                            .Fecha = Now
                            .FechaDeVencimiento = Now.AddDays(30)
                            .Estatus = EstatusActivo
                            ' The header totals are the sums of the two lines below: 100 + 900 =
                            ' 1000 subtotal, 16 + 144 = 160 tax, 116 + 1044 = 1160 total.
                            .SubTotal = 1000
                            .Impuesto = 160
                            .Total = 1160
                            .Saldo = 0

                            With .Renglones
                                ' 10 units at 10 give 100, tax 1.6 each gives 16, total 116.
                                .Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
                                     .Sucursal = EstructuraGlobal.SucursalDeTrabajo.Código,
                                     .Folio = NuloPorNegocio,
                                     .Cliente = NuloPorNegocio,
                                     .Renglón = 1,
                                     .Cantidad = 10,
                                     .Unidad = PLACEHOLD_Unidad,
                                     .Descripción = PLACEHOLD_Articulo,
                                     .SubTotalUnitario = 10,
                                     .ImpuestoUnitario = 1.6D,
                                     .SubTotalTotal = 100,
                                     .ImpuestoTotal = 16,
                                     .Total = 116
                                })
                                ' 90 units at 10 give 900, tax 1.6 each gives 144, total 1044.
                                .Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
                                     .Sucursal = EstructuraGlobal.SucursalDeTrabajo.Código,
                                     .Folio = NuloPorNegocio,
                                     .Cliente = NuloPorNegocio,
                                     .Renglón = 1,
                                     .Cantidad = 90,
                                     .Unidad = PLACEHOLD_Unidad,
                                     .Descripción = PLACEHOLD_Articulo,
                                     .SubTotalUnitario = 10,
                                     .ImpuestoUnitario = 1.6D,
                                     .SubTotalTotal = 900,
                                     .ImpuestoTotal = 144,
                                     .Total = 1044
                                })
                            End With
                        End With
                    End With

                    Dim mensaje As String = NuloPorNegocio
                    If ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónTicket Then
                        mensaje = ctrScriptTicket.Text
                        ' Prints the sample sale with the current, unsaved ticket script, so edits
                        ' can be tried before saving.
                        ImprimeTicket(Me,
                                  mensaje,
                                  CStr(ctrComboBoxTicketImpresoraSeleccionada.SelectedItem),
                                  ventaPrueba,
                                  NuloPorNegocio,
                                  Nothing)
                    ElseIf ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónCorte Then
                        mensaje = ctrScriptCorte.Text
                        Dim claveImpresora As Object = ctrComboBoxCorteImpresoraSeleccionada.SelectedItem
                        ' A corte printer entry equal to ImpresoraCortesIgualTickets sends the
                        ' corte to the ticket printer. The comparison on Object uses late-bound
                        ' equality.
                        If claveImpresora = ImpresoraCortesIgualTickets Then claveImpresora = ctrComboBoxTicketImpresoraSeleccionada.SelectedItem

                        ' The corte is built from a one-item collection holding the sample sale,
                        ' plus empty sales and cash-movement collections, so only that sale
                        ' contributes to it.
                        ImprimeCorte(Me,
                                  mensaje,
                                  CStr(claveImpresora),
                                  Now,
                                  New Database.Módulos.PuntoDeVenta.Documentos.Colección From {ventaPrueba},
                                  New Database.Módulos.Ventas.Documentos.Colección,
                                      New Database.Módulos.PuntoDeVenta.Efectivo.Colección,
                                  ctrTextBoxCorteCaja.Text, False)

                    End If

                ElseIf ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónPago Then
                    ' Sample payment of 1000 + 160 = 1160, spread over three invoice applications.
                    Dim pagoPrueba = New Database.Módulos.Ventas.Documentos.Registro()
                    With pagoPrueba
                        EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                        .Folio = NuloPorNegocio
                        .Fecha = Now
                        With .Cliente
                            .Código = NuloPorNegocio
                            .NombreFiscal = ctrTextBoxÚltimoDigitado.Text
                            .NombreComercial = ctrTextBoxÚltimoDigitado.Text
                            .RFC = RFC_Generico
                        End With

                        .SubTotal = 1000
                        .Impuesto = 160
                        .Total = 1160

                        With .Aplicaciones
                            ' The three applications add up to the payment total: 580 + 290 + 290
                            ' = 1160. The last one has SaldoAnterior equal to its Importe, so it
                            ' leaves that invoice balance at zero.
                            .Add(New Database.Módulos.Ventas.Aplicaciones.Registro With {
                                 .ReferenciaFolio = NuloPorNegocio,
                                 .Importe = 580,
                                 .SaldoAnterior = 1000,
                                 .ReferenciaTipo = Comprobantes.TiposDeComprobante.FACTURA,
                                 .ReferenciaTipoAbreviatura = ClaveTipoComprobanteFactura
                            })
                            .Add(New Database.Módulos.Ventas.Aplicaciones.Registro With {
                                 .ReferenciaFolio = NuloPorNegocio,
                                 .Importe = 290,
                                 .SaldoAnterior = 500,
                                 .ReferenciaTipo = Comprobantes.TiposDeComprobante.FACTURA,
                                 .ReferenciaTipoAbreviatura = ClaveTipoComprobanteFactura
                            })
                            .Add(New Database.Módulos.Ventas.Aplicaciones.Registro With {
                                 .ReferenciaFolio = NuloPorNegocio,
                                 .Importe = 290,
                                 .SaldoAnterior = 290,
                                 .ReferenciaTipo = Comprobantes.TiposDeComprobante.FACTURA,
                                 .ReferenciaTipoAbreviatura = ClaveTipoComprobanteFactura
                            })
                        End With
                    End With
                    Dim mensaje As String = NuloPorNegocio
                    mensaje = ctrScriptPago.Text
                    ' Payment and cash-movement tests always print to the ticket printer.
                    ImprimePago(Me,
                                  mensaje,
                                  CStr(ctrComboBoxTicketImpresoraSeleccionada.SelectedItem),
                                  pagoPrueba,
                                  False)

                ElseIf ctrTabControlPuntoDeVenta.SelectedTab Is tabPuntoDeVentaConfiguraciónEntradaSalida Then
                    ' Sample cash movement of 1000, with the last typed text used as both the box
                    ' name and the comment.
                    Dim entradaSalidaPrueba = New Database.Módulos.PuntoDeVenta.Efectivo.Registro()
                    With entradaSalidaPrueba
                        EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
                        .Caja = ctrTextBoxÚltimoDigitado.Text
                        .Comentario = ctrTextBoxÚltimoDigitado.Text
                        .Fecha = Now
                        .Tipo = TiposDeEntradaOsalida.OtorgamientoDePréstamo
                        .Total = 1000
                    End With
                    Dim mensaje As String = NuloPorNegocio
                    mensaje = ctrScriptEntradaSalida.Text
                    ImprimeEfectivo(Me,
                                  mensaje,
                                  CStr(ctrComboBoxTicketImpresoraSeleccionada.SelectedItem),
                                  entradaSalidaPrueba)

                End If

                ' Restores the screen after any test branch. With no matching inner page, it only
                ' unlocks.
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                ChangeNotificación(MensajeEditandoInformación)
                Refresh()

            Case sender Is ctrBotónProbarPuerto
                Try
                    ' Each click builds a new port object from the current test settings and
                    ' replaces the previous one.
                    PuertoSerial1 = New Core.Funciones.PuertoSerial()

                    With PuertoSerial1
                        .Puerto = ctrTextBoxPruebasPuerto.Text
                        .BaudRate = ctrUpDnPruebasVelocidadBaudios.Value
                        ' Parity and stop bits take the list positions directly, so the order of
                        ' the combo items sets the value sent to the port.
                        .Paridad = ctrComboBoxPruebasParidad.SelectedIndex
                        .BitsParada = ctrComboBoxPruebasBitsParada.SelectedIndex
                        .BitsDatos = ctrUpDnPruebasBitsDatos.Value
                        .CaracteresInicialesSinUso = ctrUpDnPruebasCaracteresInicialesSinUso.Value
                        .CaracteresFinalesSinUso = ctrUpDnPruebasCaracteresFinalesSinUso.Value

                        .AbrirPuerto()
                        ' Data is sent only if opening worked. The reply or error comes back
                        ' through the two handlers below.
                        If .IsOpen Then .EnviarDatos(ctrTextBoxPruebasMensaje.Text.Trim)
                    End With
                Catch ex As Exception

                End Try


        End Select

    End Sub

    ''' <summary>
    ''' Shows the text returned by the port test, then closes the port if it is still open so it is
    ''' released.
    ''' </summary>
    Private Sub puertoSerial1_Impresión(sender As Object, e As String)
        ctrTextBoxPruebasResultado.Text = e
        If PuertoSerial1.IsOpen Then PuertoSerial1.CerrarPuerto()
    End Sub

    ''' <summary>
    ''' Shows a fixed failure text in the result box plus the error dialog, then closes the port if
    ''' it is still open.
    ''' </summary>
    Private Sub puertoSerial1_OcurrióErrorImpresión(sender As Object, e As Exception)
        ctrTextBoxPruebasResultado.Text = MensajePruebasError

        ShowErrorMessage(e, Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
        If PuertoSerial1.IsOpen Then PuertoSerial1.CerrarPuerto()
    End Sub

#End Region

End Class
End Namespace
