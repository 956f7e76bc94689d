Imports ZenriTor.Core.Forms.Extensiones
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Helpers
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas

Namespace Formularios.Ventas
    Partial Public Class Movimientos
        Inherits CatalogForm
#Region "Variables del Formulario"
#End Region

#Region "Controles del Formulario"
        ''' <summary>
        ''' Handles the window's accept, cancel, delete and view actions by comparing the sender
        ''' with each control. Only the delete and search tool items are wired here through Handles.
        ''' </summary>
        Private Sub ctrToolsItems(ByVal sender As Object, ByVal e As EventArgs) Handles ctrToolItemDelete.Click, ctrToolItemSearch.Click
            ' The sender is late-bound, so it must expose IsReadOnly. A read-only sender does
            ' nothing.
            If sender.IsReadOnly Then Exit Sub

            Select Case True
                Case (sender Is btnAcciónAceptar)
                    Dim strOperación As String = String_Empty
                    Dim strReferencia As String = String_Empty
                    ' Formatting Now to text and converting it back keeps only the parts the
                    ' format string includes.
                    Dim dtmFecha As Date = Format(Now, Format_Date_Time_2.Formatting.Format)
                    Dim bolIsPPD As Boolean = False

                    ' Document type 5 is a payment. It needs a bank account unless this window is
                    ' owned by the point-of-sale documents form, which collects tender amounts
                    ' further down instead.
                    Select Case Me.cmbDoctoTipo.SelectedItem.Código
                        Case 5
                            If Not TypeOf (Me.Owner) Is PuntoDeVenta.Documentos Then
                                Dim obj As Database.Módulos.Bancos.Cuentas.Registro = Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.BANCTA, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Código, Campos.Código, 0, String_Empty, False)

                                ' If no account is chosen or its code is empty, the method ends
                                ' without a notification and nothing has been locked yet.
                                If obj IsNot Nothing AndAlso obj.Código <> String_Empty Then
                                    strOperación = obj.Código
                                Else
                                    Exit Sub
                                End If
                            End If

                            'Validamos que cuando se trate de una aplicación donde el tipo del documento sobre el cual se esta aplicando el pago no sea un tipo 4 (Crédito) la fecha
                            'de pago no surtira efectos y se forzara a que se solicite una fecha de pago.
                            If Me.AplicacionesSeleccionadas(0).ReferenciaTipo = 4 Then
                                'Evaluamos si existe algún documento que tenga la forma de pago diferente a PUE.
                                For Each Aplicacion As Database.Módulos.Ventas.Aplicaciones.Registro In Me.AplicacionesSeleccionadas
                                    ' One related document with a method other than PUE is enough
                                    ' to treat the whole payment as PPD. The remaining rows are
                                    ' not checked.
                                    If Aplicacion.ReferenciaMétodoDePago <> Enumeraciones.MetodoDePagoEnum.PUE Then
                                        'Establecemos que se trata de un pago parcial.
                                        bolIsPPD = True
                                        Exit For
                                    End If
                                Next

                                'Evaluamos si tiene que pedir la fecha.
                                If bolIsPPD Then
                                    'Establecemos nuevamente la variable que almacena la fecha.
                                    dtmFecha = Nothing

                                    Dim frmPagoParcial As Especiales.InformaciónTimbradoPago = New Especiales.InformaciónTimbradoPago

                                    frmPagoParcial.Parámetros = Parámetros
                                    frmPagoParcial.HelpId = STR_IN_REF_13_5_3_1

                                    If frmPagoParcial.ShowDialog(ParentForm) = DialogResult.Yes Then
                                        strReferencia = frmPagoParcial.MetodosDePagoPPD.RegistroSeleccionado.Código
                                        dtmFecha = Format(frmPagoParcial.dtmFechaDePago.Value, Format_Date_Time_2.Formatting.Format)
                                    End If

                                    frmPagoParcial.Dispose()
                                    frmPagoParcial = Nothing
                                End If

                                'Si no es necesaria la fecha o se cancelo la captura.
                                If strReferencia = String_Empty OrElse dtmFecha = Nothing Then
                                    'Simplemente mostramos una notificacion en la que indicamos que la operacion fue cancelada por el usuario.
                                    Me.ChangeNotificación(Notificaciones.OperaciónCancelada)
                                    'Refrescamos la información del formulario.
                                    Me.Refresh()
                                    'Salimos del procedimiento.
                                    Exit Sub
                                End If
                            End If
                    End Select

                    ' These stay zero unless the point-of-sale tender dialog is accepted.
                    Dim dblPagoEfectivo As Double = 0D
                    Dim dblPagoTarjeta As Double = 0D
                    Dim dblPagoDebito As Double = 0D
                    Dim dblPagoTransferencia As Double = 0D
                    Dim dblPagoCambio As Double = 0D

                    Select Case Me.cmbDoctoTipo.SelectedItem.Código
                        Case 5
                            'Verificamos si el formualrio contenedor de los movimientos es el de Punto de Venta.
                            If TypeOf (Me.Owner) Is PuntoDeVenta.Documentos Then
                                Dim frm As PuntoDeVenta.Pago = New PuntoDeVenta.Pago

                                frm.HelpId = Me.HelpId
                                frm.TotalVenta = FormatNumber(Me.dbxTotal.Value)
                                frm.PagoTotalPorDefault = cfgPuntoDeVenta.PagoTotalDefault

                                If frm.ShowDialog(Me) = DialogResult.Yes Then
                                    dblPagoEfectivo = frm.PagoEfectivo
                                    dblPagoTarjeta = frm.PagoTarjeta
                                    dblPagoDebito = frm.PagoDébito
                                    dblPagoTransferencia = frm.PagoTransferencia
                                    dblPagoCambio = frm.PagoCambio
                                End If

                                frm.Dispose()
                                frm = Nothing

                                ' The tender split, rounded to cents, must match the document total. If
                                ' the dialog was cancelled, every amount is zero, so any non-zero
                                ' total aborts here. A zero total would still pass.
                                Select Case CDbl(FormatNumber(dblPagoEfectivo + dblPagoTarjeta + dblPagoDebito + dblPagoTransferencia))
                                    Case Is <> CDbl(FormatNumber(Me.dbxTotal.Value))
                                        'Simplemente mostramos una notificacion en la que indicamos que la operacion fue cancelada por el usuario.
                                        Me.ChangeNotificación(Notificaciones.OperaciónCancelada)
                                        'Refrescamos la información del formulario.
                                        Me.Refresh()
                                        'Salimos del procedimiento.
                                        Exit Sub
                                End Select
                            End If
                    End Select

                    ' Controls are locked only after every dialog above, so the earlier exits
                    ' never leave the form locked.
                    Me.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
                    Me.Refresh()

                    'Definimos las variables que se utilizaran para los montos del abono.
                    Dim dblSubTotal As Double = 0D
                    Dim dblDescuento As Double = 0D
                    Dim dblImpuesto As Double = 0D
                    Dim dblISR As Double = 0D
                    Dim dblIVA As Double = 0D

                    Select Case Me.cmbDoctoTipo.SelectedItem.Código
                        ' For credit notes (6) and payments (5), the amounts are split in
                        ' proportion to the related documents. dblPorcentaje is this document's
                        ' total over the sum of the related totals. For example, related totals of
                        ' 1000 and 500 with a total of 300 give 0.2, so related subtotals adding
                        ' up to 1200 contribute 240. The first application row also decides the
                        ' ReferenciaTipo check above, so AplicacionesSeleccionadas must hold at least one row.
                        Case 6, 5
                            'Definimos una variable que contendra el porcentaje de cada una de las partidas.
                            Dim dblPorcentaje As Double = 0D
                            Dim dblTotal As Double = 0D

                            'Recorremos cada uno de los renglones de aplicación.
                            For Each Aplicacion As Database.Módulos.Ventas.Aplicaciones.Registro In AplicacionesSeleccionadas
                                'Calculamos el total de la aplicación del documento.
                                dblTotal += Aplicacion.DocumentoRelacionado.Total
                            Next

                            'Obtenemos el porcentaje de pago aplicado sobre el documento.
                            dblPorcentaje = (Me.dbxTotal.Value / dblTotal)

                            'Verificamos si tiene el mismo total
                            For Each Aplicacion As Database.Módulos.Ventas.Aplicaciones.Registro In AplicacionesSeleccionadas
                                'Actualizamos el valor del pago con respecto al precio de las partida sobre las cuales se aplica el pago.
                                dblSubTotal += (Aplicacion.DocumentoRelacionado.SubTotal * dblPorcentaje)
                                dblDescuento += (Aplicacion.DocumentoRelacionado.Descuento * dblPorcentaje)
                                dblImpuesto += (Aplicacion.DocumentoRelacionado.Impuesto * dblPorcentaje)
                                dblISR += (Aplicacion.DocumentoRelacionado.ISRRetenido * dblPorcentaje)
                                dblIVA += (Aplicacion.DocumentoRelacionado.IVARetenido * dblPorcentaje)
                            Next
                        Case Else
                            ' Other document types carry the whole total as subtotal, with no
                            ' discount, tax or withholdings.
                            dblSubTotal = Me.dbxTotal.Value
                    End Select

                    Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Me.Refresh()

                    Dim caja As String = String_Empty

                    If Me.cmbDoctoTipo.SelectedItem.Código = 5 Then
                        'Verificamos si el formualrio contenedor de los movimientos es el de Punto de Venta.
                        If TypeOf (Me.Owner) Is PuntoDeVenta.Documentos Then
                            ' The cash register comes from a Windows registry value named after
                            ' this computer, and only for point-of-sale payments. In every other
                            ' case Caja stays empty.
                            caja = ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & LlaveRegistro & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Computer.Name, String_Empty)
                        End If
                    End If

                    'Iniciamos los procesos de grabado.
                    objRegistro = New Database.Módulos.Ventas.Documentos.Registro

                    With objRegistro
                        .Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo
                        .Tipo = Me.cmbDoctoTipo.SelectedItem
                        .Folio = Me.txtFolio.Text
                        Me.rfgCliente.RegistroSeleccionado.CopyTo(.Cliente)
                        .Fecha = Me.dtmFecha.Value
                        .Estatus = Constantes.EstatusActivo
                        ' Only SubTotal goes through FormatNumber with five decimals. The other
                        ' proportional amounts are stored as computed.
                        .SubTotal = FormatNumber(dblSubTotal, 5)
                        .Descuento = dblDescuento
                        .Impuesto = dblImpuesto
                        .ISRRetenido = dblISR
                        .IVARetenido = dblIVA
                        .Total = Me.dbxTotal.Value
                        ' The balance starts equal to the total. Types that deduct from the
                        ' balance reset it to zero just below.
                        .Saldo = .Total
                        .Caja = caja
                        ' The due date is the document date plus the customer's credit days. For
                        ' example, 30 credit days from the 1st gives the 31st.
                        .FechaDeVencimiento = Format$(DateAdd(DateInterval.Day, .Cliente.DíasDeCrédito, Me.dtmFecha.Value), Format_Date_4.Formatting.Format)

                        ' A movement that deducts from the balance leaves nothing pending, so it
                        ' falls due on its own date.
                        If .Tipo.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
                            .Saldo = 0D
                            .FechaDeVencimiento = .Fecha
                        End If

                        .ReferenciaMódulo = String_Empty
                        ' A new movement has no reference of its own. -1 and empty strings mark
                        ' that.
                        .ReferenciaTipo = -1
                        .ReferenciaFolio = String_Empty

                        Select Case .Tipo.Código
                            Case 6
                                .MétodoDePago.Código = Enumeraciones.MetodoDePagoEnum.PUE
                                ' A credit note takes its form of payment from the first related
                                ' document.
                                .FormaDePago.Código = AplicacionesSeleccionadas.Item(0).DocumentoRelacionado.FormaDePago.Código
                                .UsoDelCFDI.Código = Enumeraciones.UsoCFDIEnum.G03
                            Case 5
                                If bolIsPPD Then
                                    'Establecemos el metodo de pago del pago.
                                    .MétodoDePago.Código = Enumeraciones.MetodoDePagoEnum.PPD
                                    'Establecemos la forma de pago del documento.
                                    .FormaDePago.Código = strReferencia
                                    'Establecemos el uso del CFDI.
                                    .UsoDelCFDI.Código = Enumeraciones.UsoCFDIEnum.P01
                                Else
                                    'Establecemos el metodo de pago del pago.
                                    .MétodoDePago.Código = Enumeraciones.MetodoDePagoEnum.PUE
                                    'Establecemos la forma de pago del documento.
                                    .FormaDePago.Código = Enumeraciones.FormaDePagoEnum.OtrosPagos
                                    'Establecemos el uso del CFDI.
                                    .UsoDelCFDI.Código = Enumeraciones.UsoCFDIEnum.P01
                                End If
                        End Select

                        .PagoEfectivo = dblPagoEfectivo
                        .PagoTarjeta = dblPagoTarjeta
                        .PagoDébito = dblPagoDebito
                        .PagoTransferencia = dblPagoTransferencia
                        .PagoCambio = dblPagoCambio
                        ' dtmFecha is the current time unless the PPD dialog supplied a payment
                        ' date.
                        .FechaDePago = dtmFecha

                        .Aplicaciones = AplicacionesSeleccionadas

                        Select Case .Tipo.Código
                            Case 6, 5
                                Dim strRenglón As String = String_Empty

                                Select Case .Tipo.Código
                                    Case 6
                                        strRenglón = Notificaciones.ImportePorConceptosRelacionadosAlPago6
                                    Case 5
                                        strRenglón = Notificaciones.ImportePorConceptosRelacionadosAlPago5
                                End Select

                                For Each Aplicacion As Database.Módulos.Ventas.Aplicaciones.Registro In AplicacionesSeleccionadas
                                    ' Each related document is appended as sucursal, type
                                    ' abbreviation and folio between fixed separators. The UUID
                                    ' part is added only when the reference has one.
                                    strRenglón &= Caracteres.BarraInvertida & Aplicacion.ReferenciaSucursal & Caracteres.Tilde & Aplicacion.ReferenciaTipoAbreviatura & Caracteres.Arroba & Aplicacion.ReferenciaFolio & IIf(Aplicacion.ReferenciaUUID <> String_Empty, String_Folio_No & Aplicacion.ReferenciaUUID & String_Identificador_01, String_Empty)
                                Next

                                .Renglones = New Database.Módulos.Ventas.Documentos.Renglones.Colección

                                ' A single concept row carries the whole document. With Renglón
                                ' and Cantidad set to 1, the unit amounts equal the totals.
                                .Renglones.Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {.Sucursal = objRegistro.Sucursal.Código,
                                               .Tipo = objRegistro.Tipo.Código,
                                               .Folio = objRegistro.Folio,
                                               .Cliente = rfgCliente.RegistroSeleccionado.Código,
                                               .Renglón = 1,
                                               .Cantidad = 1,
                                               .Unidad = Enumeraciones.ClaveUnidadEnum.ACT,
                                               .Artículo = New Database.Módulos.Inventarios.Artículos.Registro With {.Código = STR_In_RefID_3_1},
                                               .Descripción = strRenglón,
                                               .SubTotalUnitario = objRegistro.SubTotal,
                                               .Descuento = objRegistro.Descuento,
                                               .ImpuestoUnitario = objRegistro.Impuesto,
                                               .SubTotalTotal = objRegistro.SubTotal,
                                               .ImpuestoTotal = objRegistro.Impuesto,
                                               .ISRRetenido = objRegistro.ISRRetenido,
                                               .IVARetenido = objRegistro.IVARetenido,
                                               .Total = objRegistro.Total})

                                ' Item(0) is the row just added, and this fills in the rest of its
                                ' article data.
                                .Renglones.Item(0).Artículo.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = Comillas & String_ArtículoTipo_13_ConceptoIvaParaIdentificarSaldosAFavor}, 1)
                        End Select
                    End With

                    'Establecemos los argumentos que se pasaran para el Backgorund.
                    Dim perArgs As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación, .ReferenciaAdicional = strOperación}

                    ' The save starts only if the worker is idle. strOperación passes the chosen
                    ' bank account code, which is empty for point-of-sale or non-payment
                    ' movements.
                    If Not Me.ctrBackgroundWorker.IsBusy Then
                        'Ejecutamos el subproceso.
                        Me.ctrBackgroundWorker.RunWorkerAsync(perArgs)
                    End If
                Case (sender Is btnAcciónCancelar)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Case (sender Is ctrToolItemDelete)
                    If Mensajes.ShowCancelarRegistro(Me, 0).Resultado = DialogResult.Yes Then
                        'Validamos si el tipo de documento que estamos cancelando es un abono o estimacion.
                        If objRegistro.Tipo.Código = 6 Or objRegistro.Tipo.Código = 5 Then
                            Dim objDatos As New Database.Módulos.Ventas.Aplicaciones.Registro

                            'Si no se encontro el registro entonces la variable se coloca en NULL
                            'esto es debido a que el metodo FillRecord solo completa la informacion del objeto pero no lo indica como una bandera cuando el registro no se ha completado
                            With objDatos
                                ' FillRecord returns the number of rows read, so zero means no
                                ' matching application. Backslashes and single quotes in Folio are
                                ' doubled to keep it inside the MySQL string literal. Sucursal and
                                ' type codes are inserted unquoted, as numbers.
                                If .FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = Campos.Sucursal & " = " & objRegistro.Sucursal.Código & " and " & Campos.IDTipo & " = " & objRegistro.Tipo.Código & " and " & Campos.Folio & " = '" & Replace(Replace(objRegistro.Folio, "\", "\\"), "'", "''") & "' and " & Campos.ReferenciaTipo & " = " & 4, .NúmeroRegistros = 1}) = 0 Then objDatos = Nothing
                            End With

                            If objDatos IsNot Nothing Then
                                Dim strMétododePago As String = String_Empty
                                Dim strUUID As String = String_Empty

                                'Abrimos la ventana para solicitar el motivo de la cancelacion
                                Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
                                Me.Refresh()

                                Dim bolCancelarPago As Boolean

                                Dim frm As Especiales.InformaciónCancelaciónFactura = New Especiales.InformaciónCancelaciónFactura

                                frm.Parámetros = Parámetros
                                frm.HelpId = STR_InRefID_22_15_12_2
                                'Establecemos el valor del UUID que se definio en el documento que se esta reactivando.
                                frm._UUIDDeSustituciónDefault = objRegistro.UUIDCancelación

                                If frm.ShowDialog(ParentForm) = DialogResult.Yes Then
                                    With frm
                                        Select Case True
                                            ' Only this reason carries a replacement UUID. Every
                                            ' other reason leaves strUUID empty, and that empty
                                            ' value overwrites UUIDCancelación below.
                                            Case .rbtContpaqI.Checked
                                                strMétododePago = Enumeraciones.MotivoDeCancelaciónEnum.ComprobanteEmitidoConErroresConRelación
                                                strUUID = .txtUUID.Text.Trim
                                            Case .rbtSegúnOperación.Checked
                                                strMétododePago = Enumeraciones.MotivoDeCancelaciónEnum.NoSeLlevoALCaboLaOperación
                                            Case .rbtVentaRelacionada.Checked
                                                strMétododePago = Enumeraciones.MotivoDeCancelaciónEnum.OperaciónNominativaRelacionadaEnUnaInformaciónGlobal
                                            Case .rbtOtrosMotivos.Checked
                                                strMétododePago = Enumeraciones.MotivoDeCancelaciónEnum.OtrosMotivos
                                        End Select
                                    End With
                                End If

                                frm.Dispose()
                                frm = Nothing

                                ' An empty reason means the dialog was not accepted or no option
                                ' was checked.
                                If strMétododePago = String_Empty Then
                                    Me.ChangeNotificación(Notificaciones.OperaciónCancelada)
                                    Me.Refresh()

                                    Exit Sub
                                End If

                                bolCancelarPago = False

                                Dim frmDocumentosCancelacion As Especiales.CancelarDocumentosSAT = New Especiales.CancelarDocumentosSAT

                                objRegistro.UUIDCancelación = strUUID
                                frmDocumentosCancelacion.objRegistro = objRegistro
                                frmDocumentosCancelacion._MotivoDeCancelación = strMétododePago

                                ' Yes from the cancellation dialog means the fiscal cancellation
                                ' went through. Any other result ends the method with no further
                                ' notification.
                                bolCancelarPago = frmDocumentosCancelacion.ShowDialog(Me) = DialogResult.Yes

                                frmDocumentosCancelacion.Close()

                                If bolCancelarPago Then
                                    ' Switching to update mode and reloading history makes the
                                    ' form show the cancelled document.
                                    Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Actualizar
                                    Me.GetRegistrosHistóricos()

                                    Me.ChangeNotificación(Notificaciones.OperaciónCancelada)
                                    Me.Cursor = Cursors.Default
                                    Me.txtFolio.Focus()

                                    Exit Sub
                                End If
                            Else
                                Me.BloquearControles(True)
                                Me.ChangeProgresoControl(True, True)
                                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                                Me.Refresh()

                                'Establecemos los argumentos  que se pasaran para el Background.
                                Dim perArgs As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos With
                                    {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}

                                If Not Me.ctrBackgroundWorker.IsBusy Then
                                    'Ejecutamos el subproceso.
                                    Me.ctrBackgroundWorker.RunWorkerAsync(perArgs)
                                End If
                            End If
                        Else
                            Me.BloquearControles(True)
                            Me.ChangeProgresoControl(True, True)
                            Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                            Me.Refresh()

                            'Establecemos los argumentos  que se pasaran para el Background.
                            Dim perArgs As Clases.BackgroundWorker.Argumentos = New Clases.BackgroundWorker.Argumentos With
                                {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}

                            If Not Me.ctrBackgroundWorker.IsBusy Then
                                'Ejecutamos el subproceso.
                                Me.ctrBackgroundWorker.RunWorkerAsync(perArgs)
                            End If
                        End If

                    End If
                Case (sender Is ctrToolItemSearch)
                    ' Shows the description of the first concept row, which for payments and
                    ' credit notes is the related-documents text built when saving. It assumes the
                    ' record has at least one row.
                    Mensajes.Show(Me.objRegistro.Renglones.Item(0).Descripción, Me, Mensaje_Descripción, True)
            End Select
        End Sub
#End Region

    End Class
End Namespace
