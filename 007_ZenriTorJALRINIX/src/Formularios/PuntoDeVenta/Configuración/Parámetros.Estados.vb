' Drives the point-of-sale settings form's behaviour: Enter-key focus movement, the close guard,
' function-key tab switching, and the three display modes chosen by FormularioAcción.
' AplicarFormularioAcción is the central step: for each mode it sets the toolbar through
' ActivarControles, enables or disables every setting control, and then either resets values to
' defaults or loads them. In Consultar mode values come from three sources: objRegistro, the
' Windows registry under the application path, and Módulos.Báscula.GetBáscula. Every branch ends
' by running the daily-folio checkbox handler and clearing Modificado, the flag OnFormClosing
' checks before letting the form close.
Namespace Formularios.PuntoDeVenta.Configuración
Partial Public Class Parámetros
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Turns Enter into field-to-field navigation. Most controls advance with ProcessTabKey(True).
    ''' A few jump to a fixed control so focus cycles inside its group. The XML, security-key and
    ''' tax controls get the keystroke passed on to them.
    ''' </summary>
    Private Sub OnKeyPress(sender As Object, e As KeyPressEventArgs)
        ' Handled is set to True first, so Enter is swallowed for any control not named below,
        ' which then neither moves focus nor receives the key.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is chkIniciaFoliadoDiariamente
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is cmbEstaciónClientePuerto
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is cmbEstaciónClienteTipoSerie
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is txtArtículoFacturación
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is txtEstaciónClienteCalibración
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is swcEstaciónClienteIncluyeNombreMovimientoEntFecha
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is txtEstaciónClientePosIniDescripción
                    Me.ProcessTabKey(True)
                ' The last client-station field either advances to the credit-movement combo or,
                ' when that combo is hidden, wraps straight back to the first field of the group.
                Case Me.ActiveControl Is txtEstaciónClientePosFinDescripción
                    If cmbEstaciónClienteMovimientoCrédito.Visible Then
                        Me.ProcessTabKey(True)
                    Else
                        chkIniciaFoliadoDiariamente.Focus()
                    End If
                ' End of the client-station group: Enter wraps to the daily-folio checkbox instead
                ' of leaving the group.
                Case Me.ActiveControl Is cmbEstaciónClienteMovimientoCrédito
                    chkIniciaFoliadoDiariamente.Focus()
                Case Me.ActiveControl Is swcUnoDefault
                    Me.ProcessTabKey(True)
                ' The two default switches form a loop: from PagoTotalDefault Enter returns to
                ' UnoDefault, and from UnoDefault it tabs forward.
                Case Me.ActiveControl Is swcPagoTotalDefault
                    swcUnoDefault.Focus()
                Case Me.ActiveControl Is BásculaPuerto
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is BásculaBaudeos
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is BásculaParidad
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is BásculaBitsDeParada
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is BásculaBitsDeDatos
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is BásculaCaracteresIniciallesSinUso
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is BásculaCaracteresFinalesSinUso
                    Me.ProcessTabKey(True)
                ' Last scale field wraps back to the port field, closing the scale-settings cycle.
                Case Me.ActiveControl Is BásculaCaracteres
                    BásculaPuerto.Focus()
                ' Handled reverts to False for these controls, so the Enter character reaches the
                ' control itself instead of moving focus.
                Case Me.ActiveControl Is txtConfiguraciónXMLTicket
                    e.Handled = False
                Case Me.ActiveControl Is txtConfiguraciónXMLCorte
                    e.Handled = False
                Case Me.ActiveControl Is txtConfiguraciónXMLPago
                    e.Handled = False
                Case Me.ActiveControl Is txtConfiguraciónXMLEfectivo
                    e.Handled = False
                Case Me.ActiveControl Is txtClavesDeSeguridad
                    e.Handled = False
                Case Me.ActiveControl Is swcCalcularImpuestosSobreNeto
                    e.Handled = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Blocks closing in two cases: while ctrBgwMessage is still running, or when there are unsaved
    ''' changes the user does not confirm discarding.
    ''' </summary>
    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs)

        ' Closing is refused outright while IsBusy is True; the user gets no prompt and must wait
        ' for the work to finish.
        If ctrBgwMessage.IsBusy Then
            e.Cancel = True

        ElseIf Me.Modificado Then
            ' Button2 is the default, so pressing Enter at the prompt chooses No and keeps the
            ' form open.
            Select Case Módulos.Mensajes.ShowNotSaveMessage(
                    Me,
                    frmPrincipal.MsgSave, True, MessageBoxButtons.YesNo,
                    MessageBoxDefaultButton.Button2, False, Mensajes.SaveTittle, True, Nothing, 0
                ).Resultado
                ' Only Yes lets the close proceed; No or any other result cancels it.
                Case DialogResult.Yes
                Case Else
                    e.Cancel = True
            End Select

        End If

    End Sub

    ''' <summary>
    ''' F2 through F7 select tabs directly, and returning True consumes the key so the focused
    ''' control never sees it. keyData includes modifier flags, so Shift+F2 does not equal Keys.F2
    ''' and falls to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData

            Case Windows.Forms.Keys.F2
                tbcContenedor.SelectedTab = tbpSistema
                Return True

            Case Windows.Forms.Keys.F3
                tbcContenedor.SelectedTab = tbpCorresponsal
                Return True

            Case Windows.Forms.Keys.F4
                tbcContenedor.SelectedTab = tbpEstaciónCliente
                Return True

            Case Windows.Forms.Keys.F5
                tbcContenedor.SelectedTab = tbpGPS
                Return True

            Case Windows.Forms.Keys.F6
                tbcContenedor.SelectedTab = tbpTickets
                Return True

            Case Windows.Forms.Keys.F7
                tbcContenedor.SelectedTab = tbpRetroactivo
                Return True

            ' Every other key, including modified function keys, keeps the default command-key
            ' processing.
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select

    End Function

    ''' <summary>
    ''' Puts the form into the mode in FormularioAcción. Each branch sets the toolbar, enables or
    ''' disables all setting controls, fills values where the mode needs it, then clears Modificado.
    ''' </summary>
    Private Sub AplicarFormularioAcción()
        Select Case Me.FormularioAcción
            ' Idle mode: only Close is active on the toolbar, every control is disabled, and
            ' values go back to defaults so nothing from a previous load stays visible.
            Case FormularioAcciónEnum.Ninguna
                ActivarControles(False, True, False, False, False, False, False)

                chkIniciaFoliadoDiariamente.Enabled = False
                cmbEstaciónClientePuerto.Enabled = False
                cmbEstaciónClienteTipoSerie.Enabled = False
                txtArtículoFacturación.Enabled = False
                txtEstaciónClienteCalibración.Enabled = False
                swcEstaciónClienteIncluyeNombreMovimientoEntFecha.Enabled = False
                txtEstaciónClientePosIniDescripción.Enabled = False
                txtEstaciónClientePosFinDescripción.Enabled = False
                cmbEstaciónClienteMovimientoCrédito.Enabled = False
                swcUnoDefault.Enabled = False
                swcPagoTotalDefault.Enabled = False
                swcUsarFormatoReporteVentasAnteriorTickets.Enabled = False
                swcUsarFormatoReporteVentasAnteriorPagos.Enabled = False
                txtConfiguraciónXMLTicket.Enabled = False
                txtConfiguraciónXMLCorte.Enabled = False
                txtConfiguraciónXMLPago.Enabled = False
                txtConfiguraciónXMLEfectivo.Enabled = False
                txtClavesDeSeguridad.Enabled = False
                BásculaPuerto.Enabled = False
                BásculaBaudeos.Enabled = False
                BásculaParidad.Enabled = False
                BásculaBitsDeParada.Enabled = False
                BásculaBitsDeDatos.Enabled = False
                BásculaCaracteresIniciallesSinUso.Enabled = False
                BásculaCaracteresFinalesSinUso.Enabled = False
                BásculaCaracteres.Enabled = False
                swcCalcularImpuestosSobreNeto.Enabled = False

                chkIniciaFoliadoDiariamente.Value = False
                cmbEstaciónClientePuerto.SelectedIndex = 0
                cmbEstaciónClienteTipoSerie.SelectedIndex = 0
                txtArtículoFacturación.Text = ValorDefault
                txtEstaciónClienteCalibración.Text = ValorDefault
                swcEstaciónClienteIncluyeNombreMovimientoEntFecha.SelectedIndex = 0
                txtEstaciónClientePosIniDescripción.Text = ValorDefault
                txtEstaciónClientePosFinDescripción.Text = ValorDefault
                cmbEstaciónClienteMovimientoCrédito.SelectedIndex = 0

                swcUnoDefault.Value = False
                swcPagoTotalDefault.Value = False
                swcUsarFormatoReporteVentasAnteriorTickets.Value = False
                swcUsarFormatoReporteVentasAnteriorPagos.Value = False
                swcCalcularImpuestosSobreNeto.Enabled = False

                txtConfiguraciónXMLTicket.Text = ValorDefault
                txtConfiguraciónXMLCorte.Text = ValorDefault
                txtConfiguraciónXMLPago.Text = ValorDefault
                txtConfiguraciónXMLEfectivo.Text = ValorDefault
                txtClavesDeSeguridad.Text = ValorDefault

                BásculaPuerto.Text = ""
                ' Scale defaults: 9600 baud, 8 data bits, and no leading or trailing characters
                ' skipped.
                BásculaBaudeos.Value = 9600
                BásculaParidad.SelectedIndex = 0
                BásculaBitsDeParada.SelectedIndex = 0
                BásculaBitsDeDatos.Value = 8
                BásculaCaracteresIniciallesSinUso.Value = 0
                BásculaCaracteresFinalesSinUso.Value = 0
                BásculaCaracteres.Text = ValorDefault

                swcCalcularImpuestosSobreNeto.Value = False

                ' Called directly so its dependent logic runs for the state just set, rather than
                ' relying on the assignment to raise ValueChanged.
                chkIniciaFoliadoDiariamente_ValueChanged(chkIniciaFoliadoDiariamente, EventArgs.Empty)
                ' Cleared after all the programmatic assignments above, so the form starts as
                ' unmodified whatever those assignments trigger.
                Me.Modificado = False

            ' Edit mode keeps whatever values are currently shown and only unlocks the controls.
            ' Save on the toolbar follows CanEdit, so a user without edit rights sees enabled
            ' fields but cannot save.
            Case FormularioAcciónEnum.Nuevo
                ActivarControles(Me.CanEdit, True, False, False, False, False, False)

                chkIniciaFoliadoDiariamente.Enabled = True
                cmbEstaciónClientePuerto.Enabled = True
                cmbEstaciónClienteTipoSerie.Enabled = True
                txtArtículoFacturación.Enabled = True
                txtEstaciónClienteCalibración.Enabled = True
                swcEstaciónClienteIncluyeNombreMovimientoEntFecha.Enabled = True
                txtEstaciónClientePosIniDescripción.Enabled = True
                txtEstaciónClientePosFinDescripción.Enabled = True
                ' A hidden credit-movement combo stays disabled as well, matching the Enter
                ' navigation that skips it when hidden.
                cmbEstaciónClienteMovimientoCrédito.Enabled = cmbEstaciónClienteMovimientoCrédito.Visible
                swcUnoDefault.Enabled = True
                swcPagoTotalDefault.Enabled = True
                swcUsarFormatoReporteVentasAnteriorTickets.Enabled = True
                swcUsarFormatoReporteVentasAnteriorPagos.Enabled = True
                txtConfiguraciónXMLTicket.Enabled = True
                txtConfiguraciónXMLCorte.Enabled = True
                txtConfiguraciónXMLPago.Enabled = True
                txtConfiguraciónXMLEfectivo.Enabled = True
                txtClavesDeSeguridad.Enabled = True
                BásculaPuerto.Enabled = True
                BásculaBaudeos.Enabled = True
                BásculaParidad.Enabled = True
                BásculaBitsDeParada.Enabled = True
                BásculaBitsDeDatos.Enabled = True
                BásculaCaracteresIniciallesSinUso.Enabled = True
                BásculaCaracteresFinalesSinUso.Enabled = True
                BásculaCaracteres.Enabled = True
                swcCalcularImpuestosSobreNeto.Enabled = True

                chkIniciaFoliadoDiariamente_ValueChanged(chkIniciaFoliadoDiariamente, EventArgs.Empty)
                Me.Modificado = False

            ' Read-only mode: controls are locked and filled from objRegistro, the registry and
            ' the scale settings.
            Case FormularioAcciónEnum.Consultar
                ActivarControles(False, True, False, False, False, False, False)

                chkIniciaFoliadoDiariamente.Enabled = False
                cmbEstaciónClientePuerto.Enabled = False
                cmbEstaciónClienteTipoSerie.Enabled = False
                txtArtículoFacturación.Enabled = False
                txtEstaciónClienteCalibración.Enabled = False
                swcEstaciónClienteIncluyeNombreMovimientoEntFecha.Enabled = False
                txtEstaciónClientePosIniDescripción.Enabled = False
                txtEstaciónClientePosFinDescripción.Enabled = False
                cmbEstaciónClienteMovimientoCrédito.Enabled = False
                swcUnoDefault.Enabled = False
                swcPagoTotalDefault.Enabled = False
                swcUsarFormatoReporteVentasAnteriorTickets.Enabled = False
                swcUsarFormatoReporteVentasAnteriorPagos.Enabled = False
                txtConfiguraciónXMLTicket.Enabled = False
                txtConfiguraciónXMLCorte.Enabled = False
                txtConfiguraciónXMLPago.Enabled = False
                txtConfiguraciónXMLEfectivo.Enabled = False
                txtClavesDeSeguridad.Enabled = False
                BásculaPuerto.Enabled = False
                BásculaBaudeos.Enabled = False
                BásculaParidad.Enabled = False
                BásculaBitsDeParada.Enabled = False
                BásculaBitsDeDatos.Enabled = False
                BásculaCaracteresIniciallesSinUso.Enabled = False
                BásculaCaracteresFinalesSinUso.Enabled = False
                BásculaCaracteres.Enabled = False
                swcCalcularImpuestosSobreNeto.Enabled = False

                With objRegistro
                    chkIniciaFoliadoDiariamente.Value = .IniciarFoliaciónDiariamente
                    txtArtículoFacturación.Text = .ArtículoFacturación
                    swcUnoDefault.Value = .UnoDefault
                    swcPagoTotalDefault.Value = .PagoTotalDefault
                    ' Boolean options stored as tokens inside the ParámetrosEspeciales string are
                    ' read with Contains, so a switch is on exactly when its constant appears
                    ' anywhere in that string.
                    swcUsarFormatoReporteVentasAnteriorTickets.Value = .ParámetrosEspeciales.Contains(Módulos.Constantes.ParámetrosEspeciales_PVTA_UsarReporteVentasEnTickets)
                    swcUsarFormatoReporteVentasAnteriorPagos.Value = .ParámetrosEspeciales.Contains(Módulos.Constantes.ParámetrosEspeciales_PVTA_UsarReporteVentasEnPagos)
                    txtConfiguraciónXMLTicket.Text = .ConfiguraciónTicket
                    txtConfiguraciónXMLCorte.Text = .ConfiguraciónCorte
                    txtConfiguraciónXMLPago.Text = .ConfiguraciónPago
                    txtConfiguraciónXMLEfectivo.Text = .ConfiguraciónEfectivo
                    txtClavesDeSeguridad.Text = .ClavesDeSeguridad

                    swcCalcularImpuestosSobreNeto.Value = .ParámetrosEspeciales.Contains(Módulos.Constantes.ParámetrosEspeciales_PVTA_CalcularImpuestosSobreNeto)

                End With

                ' Port and serial type are per-station values read from the registry, falling back
                ' to ValorDefault when the entry is absent.
                Dim sPuerto As String = ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & SubDirectorioRegEdit & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, NoParámetro_EstaciónClientePuerto, ValorDefault)
                Dim sSerie As String = ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & SubDirectorioRegEdit & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, NoParámetro_EstaciónClienteTipoSerie, ValorDefault)

                Dim varResult As Integer = 0
                Dim varResultSerie As Integer = 0
                Dim varIndex As Integer = 0
                ' Looks up the stored port by position in the combo's items. If it is the default
                ' or not among the items, varResult stays 0 and the first item is selected.
                ' Example: items COM1, COM2, COM3 with stored COM2 give index 1; stored COM9 runs
                ' the loop to the end and leaves 0.
                If sPuerto <> ValorDefault Then
                    For Each puerto As String In cmbEstaciónClientePuerto.Items
                        If puerto = sPuerto Then
                            varResult = varIndex
                            Exit For
                        End If
                        varIndex += 1
                    Next
                End If

                ' The counter is reset because the port search may have left it at any position.
                varIndex = 0
                If sSerie <> ValorDefault Then
                    For Each serie As String In cmbEstaciónClienteTipoSerie.Items
                        If serie = sSerie Then
                            varResultSerie = varIndex
                            Exit For
                        End If
                        varIndex += 1
                    Next
                End If

                cmbEstaciónClientePuerto.SelectedIndex = varResult
                cmbEstaciónClienteTipoSerie.SelectedIndex = varResultSerie
                txtEstaciónClienteCalibración.Text = ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & SubDirectorioRegEdit & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, NoParámetro_EstaciónClienteCalibración, ValorDefault)
                ' The registry value, with a default of 0, is used directly as the switch's
                ' selected index.
                swcEstaciónClienteIncluyeNombreMovimientoEntFecha.SelectedIndex = ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & SubDirectorioRegEdit & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, NoParámetro_EstaciónClienteIncluyeNombreMovimientoEntFecha, 0)
                txtEstaciónClientePosIniDescripción.Text = ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & SubDirectorioRegEdit & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, NoParámetro_EstaciónClientePosIniDescripción, ValorDefault)
                txtEstaciónClientePosFinDescripción.Text = ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & SubDirectorioRegEdit & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, NoParámetro_EstaciónClientePosFinDescripción, ValorDefault)

                ' Only when the credit-movement key is present is its value extracted.
                ' GetSubCadena uses the key joined with the DosPuntos constant and the Asignación
                ' constant as delimiters, and the result becomes the selected index. Otherwise the
                ' combo keeps its current selection.
                If objRegistro.ParámetrosEspeciales.Contains(Módulos.Constantes.ParámetrosEspeciales_PVTA_MovimientoOtorgamientoCrédito) Then
                    cmbEstaciónClienteMovimientoCrédito.SelectedIndex = ZenriTor.Core.Funciones.Textos.GetSubCadena(objRegistro.ParámetrosEspeciales, Módulos.Constantes.ParámetrosEspeciales_PVTA_MovimientoOtorgamientoCrédito & Módulos.Constantes.ParámetrosEspeciales_DosPuntos, Módulos.Constantes.ParámetrosEspeciales_Asignación)
                End If

                ' Scale settings come from one structure returned by GetBáscula, not from
                ' objRegistro or the per-station registry keys.
                Dim objBascula As Módulos.Báscula.BásculaStruc = Módulos.Báscula.GetBáscula
                BásculaPuerto.Text = objBascula.Puerto
                BásculaBaudeos.Value = objBascula.Baudios
                BásculaParidad.SelectedIndex = objBascula.Paridad
                BásculaBitsDeParada.SelectedIndex = objBascula.BitsDeParada
                BásculaBitsDeDatos.Value = objBascula.BitsDeDatos
                BásculaCaracteresIniciallesSinUso.Value = objBascula.CaracteresInicialesSinUso
                BásculaCaracteresFinalesSinUso.Value = objBascula.CaracteresFinalesSinUso
                BásculaCaracteres.Text = objBascula.Caracteres

                chkIniciaFoliadoDiariamente_ValueChanged(chkIniciaFoliadoDiariamente, EventArgs.Empty)
                Me.Modificado = False

        End Select
    End Sub

    Private Sub LimpiarFormulario()
    End Sub

    Private Sub ActivarControles(ByVal sTipo As String)
    End Sub

    ''' <summary>
    ''' The toolbar stays enabled while any of its buttons is requested, and the status bar's
    ''' enabled state follows Close.
    ''' </summary>
    Private Sub ActivarControles(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        ' Each toolbar item follows its argument. The toolbar container stays enabled when at
        ' least one argument is True. For example, the Ninguna and Consultar calls pass only
        ' Cerrar as True, leaving Close as the single usable button.
        ctrToolItemSave.Enabled = Guardar
        ctrBarBarraHerramientas.Enabled = Guardar OrElse Cerrar OrElse Nuevo OrElse Editar OrElse Eliminar OrElse Buscar OrElse Imprimir
        ctrToolItemClose.Enabled = Cerrar
        ctrBarBarraDeEstado.Enabled = ctrToolItemClose.Enabled
        ' A hidden button is always disabled whatever its argument, so a button hidden elsewhere
        ' cannot be reached, for instance through a shortcut.
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, Nuevo)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, Editar)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, Eliminar)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, Buscar)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, Imprimir)
    End Sub

End Class

End Namespace
