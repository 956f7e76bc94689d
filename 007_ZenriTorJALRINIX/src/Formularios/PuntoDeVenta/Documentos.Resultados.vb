' Handles the end of each background task on a point-of-sale document form by reading the
' Argumentos result and branching on which operation finished. A successful load sets up the rows
' tree and the type combo and opens a new document. A successful save prints the ticket and
' reports, messages the customer, advances the folios and resets the form. Other branches resolve
' item lookups, add an extra-charge row or print a register cut. Failures unlock the controls and
' may show an error, and a load that does not succeed closes the form.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core
Imports ZenriTor.Core.Database.Columnas
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports Stimulsoft.Report
Imports DocumentoPVTA = ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos
Imports EfectivoPVTA = ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Efectivo

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
    Inherits CatalogForm

#Region "Declaraciones"

#End Region

#Region "Propiedades"


#End Region

#Region "Procesos en segundo plano"

    Private Sub bgwWorker_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs)
        ' The worker must put an Argumentos instance in e.Result, because this cast has no
        ' fallback and any other type throws here.
        Dim args As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        If args.OperaciónCorrecta Then
            ' Every successful operation first clears the modified flag, hides the progress
            ' control and unlocks the controls before its own branch runs.
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case args.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' With no authorized document types the form cannot be used, so it shows the
                    ' message and closes. Exit Sub keeps execution away from the closing block at
                    ' the end of the method.
                    If colTiposDocumento.Count = 0 Then
                        ChangeNotificación("")
                        Cursor = Cursors.Default
                        Módulos.Mensajes.ShowSinMovimientosAutorizados(Me, 0)
                        DatabaseAcción = DatabaseAcciónEnum.Ninguna
                        Close()
                        Exit Sub
                    End If

                    If ClientePredeterminado IsNot Nothing Then
                        ClientePredeterminado.Clonar(Cliente)
                    End If

                    ' The rows tree takes its duplicate and multiselect behavior from the
                    ' configuration loaded by the worker.
                    tvRenglones.PermitirDuplicados = objConfiguración.PermitirDuplicados
                    tvRenglones.MultiSelect = objConfiguración.PermitirMultiselección

                    If Not AccionesEspeciales.Contains("") Then
                        btnCliente_Click(btnCliente, EventArgs.Empty)
                    End If

                    cboTipo.DisplayMember = ""
                    cboTipo.ValueMember = ""
                    ' DataSource is assigned after DisplayMember and ValueMember, so the combo
                    ' binds once with those members already in place.
                    cboTipo.DataSource = colTiposDocumento

                    ' ActualizarFormulario acts on the current FormularioAcción, so the order
                    ' matters: Limpiar clears the form first, then Nuevo prepares a blank
                    ' document.
                    FormularioAcción = FormularioAcciónEnum.Limpiar
                    ActualizarFormulario()
                    FormularioAcción = FormularioAcciónEnum.Nuevo
                    ActualizarFormulario()

                    ' The flag is cleared again after the refreshes, so the newly opened document
                    ' starts unmodified.
                    Modificado = False
                    cboTipo.Focus()
                    ChangeNotificación("")
                    Cursor = Cursors.Default
                    ' Returning here stops a successful load from reaching the final block, which
                    ' would close the form.
                    Exit Sub

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Dim parámetros As ZenriTor.Core.Database.Parámetros

                    ChangeNotificación(Módulos.Constantes.MensajeGenerandoReporte)

                    ' Without this register parameter, a direct ticket is printed, and only when
                    ' ImpresoraDeTickets is not empty. With it, the sales report for this remission is printed
                    ' instead.
                    If Not objCaja.ParámetrosEspeciales.Contains(Módulos.Constantes.ParámetrosEspeciales_PVTA_UsarReporteVentasEnTickets) Then
                        If ImpresoraDeTickets <> "" Then
                            Módulos.ImpresiónDirecta.ImprimeTicket(Me, objCaja.ConfiguraciónTicket, ImpresoraDeTickets, objRegistro, NombreDelTicket, ImporteCambio)
                        End If
                    Else
                        parámetros = New ZenriTor.Core.Database.Parámetros
                        ' The report query is filtered by the branch code, the remission type code
                        ' and the remission folio of the saved record.
                        parámetros.Where = "" & objRegistro.Sucursal.Código & "" & objRegistro.Remisión.Tipo.Código & "" & objRegistro.Remisión.Folio & ""
                        parámetros.GroupBy = ""
                        parámetros.OrderBy = ""
                        Dim sentencia As String = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(parámetros)
                        ' The sales report is the one configured on the sale type, and it includes
                        ' serial numbers.
                        Módulos.Reportes.IniciaReporte(objTipoVenta.Reporte, "", Me, sentencia, False, "", Nothing, Nothing, New Módulos.Aplicaciones.FiltrosReturn With {.IncluirNúmerosDeSerie = True})
                    End If

                    If Cliente.Teléfono1 <> "" Then
                        ' The WhatsApp message is sent only when the customer has a first phone
                        ' number.
                        Módulos.Templates.EnviarWhatsApp(objRegistro, Me, 101, Cliente.Teléfono1)
                    End If

                    ' Without a payment the paid amount stays 0, so the whole remission total
                    ' counts as unpaid. For example, a total of 500 with no payment passes the
                    ' comparison below.
                    Dim pagado As Double = 0
                    If objRegistro.Pago IsNot Nothing Then
                        pagado = CDbl(objRegistro.Pago.Total)
                    End If

                    If CDbl(objRegistro.Remisión.Total) > pagado AndAlso objRegistro.Tipo.ParámetrosEspeciales.Parámetros.Contains(Módulos.Constantes.ParámetrosEspeciales_PVTA_Pagaré) Then
                        Dim reportePagaré As Integer = 0
                        ' The promissory-note report number is the text that follows the Pagaré
                        ' marker in the type's special parameters. A non-numeric value leaves it
                        ' at 0, and then nothing prints.
                        Dim texto As String = ZenriTor.Core.Funciones.Textos.GetSubCadena(objRegistro.Tipo.ParámetrosEspeciales.Parámetros, Módulos.Constantes.ParámetrosEspeciales_PVTA_Pagaré, "")
                        If IsNumeric(texto) Then
                            reportePagaré = CInt(texto)
                        End If

                        If reportePagaré > 0 Then
                            parámetros = New ZenriTor.Core.Database.Parámetros
                            parámetros.Where = "" & objRegistro.Sucursal.Código & "" & objRegistro.Remisión.Tipo.Código & "" & objRegistro.Remisión.Folio & ""
                            parámetros.GroupBy = ""
                            parámetros.OrderBy = ""
                            Dim sentenciaPagaré As String = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(parámetros)
                            Módulos.Reportes.IniciaReporte(reportePagaré, "", Me, sentenciaPagaré, False, "", Nothing, Nothing, New Módulos.Aplicaciones.FiltrosReturn With {.IncluirNúmerosDeSerie = True})
                        End If
                    End If

                    ' The next document code depends on whether the register restarts its
                    ' numbering daily and on the register name.
                    SetCódigo(DocumentoPVTA.Registro.GetSiguienteCódigo(objCaja.IniciarFoliaciónDiariamente, NombreDeCaja, Nothing))
                    ' The remission folio is fetched for the sale type only when it is blank, so a
                    ' folio that is already set is kept.
                    If FolioRemisión = "" Then
                        SetFolioRemisión(Database.Módulos.Ventas.Documentos.Registro.GetSiguienteCódigo(objTipoVenta.Código))
                    End If

                    ' After saving, the form is cleared and reopened as a new document, ready for
                    ' the next sale.
                    FormularioAcción = FormularioAcciónEnum.Limpiar
                    ActualizarFormulario()
                    FormularioAcción = FormularioAcciónEnum.Nuevo
                    ActualizarFormulario()

                    ChangeNotificación("")
                    Cursor = Cursors.Default
                    cboTipo.Focus()
                    Exit Sub

                Case Clases.BackgroundWorker.OperacionesEnum.GetArtículo
                    If txtArtículo.Text.Trim.Length > 0 Then
                        ' If the result passes both CallByName checks against the trimmed text,
                        ' its first element becomes the selection and the selection handler runs
                        ' directly. Otherwise exact search clears and refocuses the box, and in
                        ' every other case the results are passed to the box with column widths
                        ' 100, 300 and 100 and a width of 530.
                        If args.Resultado IsNot Nothing AndAlso CallByName(args.Resultado, "", CallType.Get) = 1 AndAlso CallByName(args.Resultado(0), "", CallType.Get) = txtArtículo.Text.Trim Then
                            txtArtículo.RegistroSeleccionado = args.Resultado(0)
                            txtArtículo_RegistroSeleccionado(txtArtículo, txtArtículo.RegistroSeleccionado)
                        ElseIf chkBúsquedaExacta.Value Then
                            txtArtículo.Text = ""
                            txtArtículo.Focus()
                        Else
                            CallByName(txtArtículo, "", CallType.Method, args.Resultado, New String() {"", "", ""}, New Integer() {100, 300, 100}, 530, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, New String() {"", "", ""}, New String() {"", "", ""})
                        End If
                    ElseIf args.Resultado IsNot Nothing Then
                        CallByName(txtArtículo, "", CallType.Method, args.Resultado, New String() {"", "", ""}, New Integer() {100, 300, 100}, 530, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, New String() {"", "", ""}, New String() {"", "", ""})
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1
                    ' The extra-charge article comes from the worker, and a row is added only when
                    ' it has a non-empty code.
                    SetArtículoAdicional(CType(args.Resultado, Database.Módulos.Inventarios.Artículos.Registro))
                    If ArtículoAdicional IsNot Nothing AndAlso ArtículoAdicional.Código <> "" Then
                        With ArtículoAdicional
                            ' The tax factor is read from colImpuestos at ImpuestoDeVenta - 1, so
                            ' the tax number is 1-based. For example, an amount of 100, a factor
                            ' of 16 and a quantity of 2 give a unit tax of 16, an amount of 200, a
                            ' tax of 32 and a total of 232.
                            AgregarRenglón(1, .UnidadDeVenta, .Código, .Nombre, CDbl(objCargoAdicional.ImporteAdicional), CDbl(objCargoAdicional.ImporteAdicional * colImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100), CDbl(objCargoAdicional.ImporteAdicional) * txtCantidad.Value, 0, CDbl(objCargoAdicional.ImporteAdicional) * txtCantidad.Value * CDbl(colImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100), 0, 0, CDbl(objCargoAdicional.ImporteAdicional) * txtCantidad.Value * CDbl(1 + colImpuestos(CInt(.ImpuestoDeVenta - 1)).Factor / 100), ArtículoAdicional, False)
                        End With
                    End If
                    ' The form refreshes even when no row was added.
                    ActualizarFormulario()

                Case Clases.BackgroundWorker.OperacionesEnum.OtrosUsos2
                    ' An empty ReferenciaAdicional prints the cut without the register's cut
                    ' configuration. Otherwise the cut prints only when ImpresoraDeCortes is not empty.
                    If args.ReferenciaAdicional = "" Then
                        Módulos.ImpresiónDirecta.ImprimeCorte(Me, "", ImpresoraDeCortes, FechaDelCorte, DocumentosDelCorte, VentasDelCorte, EfectivoDelCorte, NombreDeCaja, True)
                    ElseIf ImpresoraDeCortes <> "" Then
                        Módulos.ImpresiónDirecta.ImprimeCorte(Me, objCaja.ConfiguraciónCorte, ImpresoraDeCortes, FechaDelCorte, DocumentosDelCorte, VentasDelCorte, EfectivoDelCorte, NombreDeCaja, False)
                    End If
                    ' After the cut is handled, the pending database action is reset.
                    DatabaseAcción = DatabaseAcciónEnum.Ninguna
            End Select

        ElseIf args.HasExcepción Then
            ' MySQL errors are always shown. Other exceptions only unlock the form, and they show
            ' a message only when they came from saving.
            If TypeOf args.Excepción Is MySqlException Then
                ChangeNotificación("")
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(CType(args.Excepción, MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
            Else
                ChangeNotificación("")
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                If args.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación Then
                    Módulos.Mensajes.ShowErrorMessage(args.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                End If
            End If
        End If

        ' This is reached after a load only when it did not succeed, because the successful paths
        ' returned earlier. The pending action is reset before the form closes.
        If args.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Close()
        End If
    End Sub

#End Region

End Class
End Namespace
