' Drives a bank-document capture form as a step-by-step state machine in which the
' FormularioAcción value decides which inputs are enabled and which are cleared. Comandos applies
' the current state to the controls. ctrLostFocus_Handler checks what a lookup control returned
' and, on success, moves the form forward: from ctrCtaContable to the EditarDetalle state, then
' from ctrFolio to the Captura state. Navegacion instead fills the controls from objRegistro,
' which must already be loaded. ComandosNavegación sets the toolbar, and Buscar sends a search
' request to the matching control's lookup button.
Imports Stimulsoft.Report
Imports DevComponents.DotNetBar
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.SupportClasses
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.SQL
Imports ZenriTor.JALRINIX.Database
Imports System.ComponentModel
Imports ZenriTor.JALRINIX.Database.Especiales
Imports ZenriTor.JALRINIX.Database.Especiales.Polizas
Imports ZenriTor.Core.FElectronica
Imports Stimulsoft.Report.Dictionary
Imports ZenriTor.Core.Office
Imports ZenriTor.JALRINIX.Database.General.XMLs

Namespace Formularios.Bancos

    Partial Public Class Documentos : Inherits CatalogForm

#If False Then ' objRegistro is .Formulario's WithEvents field: one copy.
        Public Overridable Property objRegistro As Database.Módulos.Bancos.Documentos.Registro
#End If
        ''' <summary>
        ''' Set to Nothing by each resetting state of Comandos (None, Agregar, Editar and
        ''' EditarDetalle). The Captura and Navegacion states leave it unchanged.
        ''' </summary>
        Private arDocumentosSolicitadosSAT As List(Of Formularios.Especiales.SolicitarDocumentosSATMúltiples.DocumentosStruct)

#Region " Métodos "

        ''' <summary>
        ''' Applies FormularioAcción to the controls. Every branch disables Save, leaves Close
        ''' enabled and clears Modificado at the end. In the Navegacion branch, Delete follows
        ''' CanDelete and the record's status. The branch for each state enables exactly one step,
        ''' or the capture fields, so the user fills the form in order.
        ''' </summary>
        Private Sub Comandos()
            Select Case FormularioAcción
                Case FormularioAcciónEnum.None
                    ComandosNavegación(False, True, False, False, False, False, False)

                    ' None is the idle state, with every input disabled and cleared and the
                    ' current record and SAT list released.
                    Me.objRegistro = Nothing
                    arDocumentosSolicitadosSAT = Nothing

                    '#Tab Generales

                    ctrConsecutivo.Enabled = False
                    ctrCtaContable.Enabled = False
                    ctrNombreCuenta.Enabled = False
                    ctrFolio.Enabled = False
                    ctrFecha.Enabled = False
                    ctrRefMódulo.Enabled = False
                    ctrBeneficiario.Enabled = False
                    ctrImporte.Enabled = False
                    ctrCtaContableImporte.Enabled = False
                    ctrConceptoGeneral.Enabled = False

                    ctrCtaContable.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrCtaContable.RegistroSeleccionado = Nothing
                    ctrNombreCuenta.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrFolio.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrFolio.RegistroSeleccionado = Nothing
                    ctrFecha.Value = Now
                    ctrRefMódulo.SelectedIndex = 0
                    ctrBeneficiario.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrBeneficiario.Tag = Nothing

                    ctrImporte.Value = 0
                    ctrCtaContableImporte.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrCtaContableImporte.RegistroSeleccionado = Nothing
                    ctrConceptoGeneral.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    btnEstatus.StopFlash()
                    btnEstatus.Visible = False

                    ctrToolItemDelete.Enabled = False

                    Modificado = False
                Case FormularioAcciónEnum.Agregar
                    ComandosNavegación(False, True, False, False, False, False, False)

                    Me.objRegistro = Nothing
                    arDocumentosSolicitadosSAT = Nothing

                    ' Agregar enables only ctrConsecutivo. Everything from the account onward is
                    ' cleared and locked until a later step unlocks it.
                    ctrConsecutivo.Enabled = True
                    ctrCtaContable.Enabled = False
                    ctrNombreCuenta.Enabled = False
                    ctrFolio.Enabled = False
                    ctrFecha.Enabled = False
                    ctrRefMódulo.Enabled = False
                    ctrBeneficiario.Enabled = False
                    ctrImporte.Enabled = False
                    ctrCtaContableImporte.Enabled = False
                    ctrConceptoGeneral.Enabled = False

                    '#Tab Generales

                    ctrFolio.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrFolio.RegistroSeleccionado = Nothing
                    ctrCtaContable.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrCtaContable.RegistroSeleccionado = Nothing
                    ctrNombreCuenta.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrFecha.Value = Now
                    ctrRefMódulo.SelectedIndex = 0
                    ctrBeneficiario.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrBeneficiario.Tag = Nothing

                    ctrImporte.Value = 0
                    ctrCtaContableImporte.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrCtaContableImporte.RegistroSeleccionado = Nothing
                    ctrConceptoGeneral.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    btnEstatus.StopFlash()
                    btnEstatus.Visible = False

                    ctrToolItemDelete.Enabled = False

                    Me.FormularioAcción = FormularioAcciónEnum.Agregar

                    Modificado = False
                Case FormularioAcciónEnum.Editar
                    ComandosNavegación(False, True, False, False, False, False, False)

                    Me.objRegistro = Nothing
                    arDocumentosSolicitadosSAT = Nothing

                    ctrConsecutivo.Enabled = False
                    ' Editar clears the whole form but enables only ctrCtaContable, so the first
                    ' thing chosen is the account lookup.
                    ctrCtaContable.Enabled = True
                    ctrNombreCuenta.Enabled = False
                    ctrFolio.Enabled = False
                    ctrFecha.Enabled = False
                    ctrRefMódulo.Enabled = False
                    ctrBeneficiario.Enabled = False
                    ctrImporte.Enabled = False
                    ctrCtaContableImporte.Enabled = False
                    ctrConceptoGeneral.Enabled = False

                    ctrCtaContable.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrCtaContable.RegistroSeleccionado = Nothing
                    ctrNombreCuenta.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrFolio.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrFolio.RegistroSeleccionado = Nothing
                    ctrFecha.Value = Now
                    ctrRefMódulo.SelectedIndex = 0
                    ctrBeneficiario.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrBeneficiario.Tag = Nothing

                    ctrImporte.Value = 0
                    ctrCtaContableImporte.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrCtaContableImporte.RegistroSeleccionado = Nothing
                    ctrConceptoGeneral.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    btnEstatus.StopFlash()
                    btnEstatus.Visible = False

                    ctrToolItemDelete.Enabled = False

                    Me.FormularioAcción = FormularioAcciónEnum.Editar
                    ' The Editar, EditarDetalle and Captura states all run ctrLeave_Handler on
                    ' ctrFolio after changing state.
                    ctrLeave_Handler(ctrFolio, System.EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.EditarDetalle
                    ComandosNavegación(False, True, False, False, False, False, False)

                    Me.objRegistro = Nothing
                    arDocumentosSolicitadosSAT = Nothing

                    ' Unlike the other resetting states, EditarDetalle keeps ctrCtaContable and
                    ' ctrNombreCuenta as chosen. It clears only ctrFolio and the fields after it,
                    ' so the account picked in the previous step survives.
                    ctrConsecutivo.Enabled = False
                    ctrCtaContable.Enabled = False
                    ctrNombreCuenta.Enabled = False
                    ctrFolio.Enabled = True
                    ctrFecha.Enabled = False
                    ctrRefMódulo.Enabled = False
                    ctrBeneficiario.Enabled = False
                    ctrImporte.Enabled = False
                    ctrCtaContableImporte.Enabled = False
                    ctrConceptoGeneral.Enabled = False

                    ctrFolio.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrFolio.RegistroSeleccionado = Nothing
                    ctrFecha.Value = Now
                    ctrRefMódulo.SelectedIndex = 0
                    ctrBeneficiario.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrBeneficiario.Tag = Nothing

                    ctrImporte.Value = 0
                    ctrCtaContableImporte.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    ctrCtaContableImporte.RegistroSeleccionado = Nothing
                    ctrConceptoGeneral.Text = ZenriTor.Core.Comunes.Constantes.CadenaVacía
                    btnEstatus.StopFlash()
                    btnEstatus.Visible = False

                    ctrToolItemDelete.Enabled = False

                    Me.FormularioAcción = FormularioAcciónEnum.EditarDetalle
                    ctrLeave_Handler(ctrFolio, System.EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.Captura
                    ' Captura clears nothing and keeps objRegistro. It only unlocks the detail
                    ' fields, so values already typed or loaded stay in place.
                    ComandosNavegación(False, True, False, False, False, False, False)

                    ctrConsecutivo.Enabled = False
                    ctrCtaContable.Enabled = False
                    ctrNombreCuenta.Enabled = False
                    ctrFolio.Enabled = False
                    ctrFecha.Enabled = True
                    ctrRefMódulo.Enabled = True
                    ctrBeneficiario.Enabled = True
                    ' ctrRefMódulo index 0 lets the beneficiary be typed freely. Any other index
                    ' makes ctrBeneficiario read-only.
                    ctrBeneficiario.ReadOnly = (ctrRefMódulo.SelectedIndex <> 0)
                    ctrImporte.Enabled = True
                    ' Index 2 (the index that Navegacion maps to MóduloCompras) locks typing into
                    ' ctrImporte and hides ctrCapturaManual. Indexes 0 and 1 allow manual input.
                    ctrImporte.IsInputReadOnly = (ctrRefMódulo.SelectedIndex = 2)
                    ctrCapturaManual.Visible = Not (ctrRefMódulo.SelectedIndex = 2)
                    ctrCtaContableImporte.Enabled = True
                    ctrConceptoGeneral.Enabled = True

                    Me.FormularioAcción = FormularioAcciónEnum.Captura
                    ctrLeave_Handler(ctrFolio, System.EventArgs.Empty)
                    Modificado = False
                Case FormularioAcciónEnum.Navegacion
                    ' Navegacion reads objRegistro without a Nothing check. The caller must load
                    ' the record first, because None, Agregar, Editar and EditarDetalle all set it
                    ' to Nothing.
                    ComandosNavegación(False, True, False, False, CanDelete, False, False)

                    ctrFolio.Enabled = False
                    With Me.objRegistro
                        ctrCtaContable.Text = .Cuenta.Código
                        ctrCtaContable.RegistroSeleccionado = .Cuenta
                        ctrNombreCuenta.Text = .Cuenta.Nombre
                        ctrFolio.Text = .Folio
                        ctrFecha.Value = .Fecha

                        Dim strEstatus As String

                        ' Maps the record's module reference onto the combo: MóduloCompras gives 2
                        ' and MóduloBancos gives 1. Any other value falls back to 0, which is the
                        ' free-typed beneficiary case in Captura.
                        Select Case .ReferenciaMódulo
                            Case Módulos.Constantes.MóduloCompras
                                ctrRefMódulo.SelectedIndex = 2
                            Case Módulos.Constantes.MóduloBancos
                                ctrRefMódulo.SelectedIndex = 1
                            Case Else
                                ctrRefMódulo.SelectedIndex = 0
                        End Select

                        ctrBeneficiario.Text = .Beneficiario
                        ctrImporte.Value = .Importe
                        ctrCtaContableImporte.Text = .Rubro.Código
                        ctrCtaContableImporte.RegistroSeleccionado = .Rubro

                        ctrConceptoGeneral.Text = .Concepto

                        ' Only the active and cancelled status codes produce a label. Any other
                        ' status leaves the button text empty, but the button is still shown and
                        ' flashes.
                        strEstatus = Comunes.Constantes.CadenaVacía
                        Select Case .Estatus
                            Case Módulos.Constantes.EstatusActivo
                                strEstatus = Comunes.CadenaEstatusActivo
                            Case Módulos.Constantes.EstatusCancelado
                                strEstatus = Comunes.CadenaEstatusCancelado
                        End Select

                        btnEstatus.Text = strEstatus
                        btnEstatus.Visible = True
                        btnEstatus.StartFlash(-1)

                        ' Set again after ComandosNavegación so that a cancelled document cannot
                        ' be deleted even when CanDelete is True.
                        ctrToolItemDelete.Enabled = (CanDelete AndAlso .Estatus <> Módulos.Constantes.EstatusCancelado)
                    End With

                    Modificado = False
            End Select
        End Sub

        Private Sub Documentos_DatabaseActionChanged() Handles Me.DatabaseActionChanged
        End Sub

        Private Sub ComandosNavegación(ByVal strOpción As String)
        End Sub

        ''' <summary>
        ''' Sets the toolbar and its mirror buttons. btnGuardar and btnCerrar copy the Save and
        ''' Close items. The other five items are enabled only when they are visible, so a hidden
        ''' item stays disabled whatever flag is passed.
        ''' </summary>
        Private Sub ComandosNavegación(Optional ByVal blnGuardar As Boolean = True, Optional ByVal blnCerrar As Boolean = True, Optional ByVal blnNuevo As Boolean = True, Optional ByVal blnEditar As Boolean = True, Optional ByVal blnEliminar As Boolean = True, Optional ByVal blnBuscar As Boolean = True, Optional ByVal blnImprimir As Boolean = True)
            ctrToolItemSave.Enabled = blnGuardar
            btnGuardar.Enabled = ctrToolItemSave.Enabled
            ctrToolItemClose.Enabled = blnCerrar
            btnCerrar.Enabled = ctrToolItemClose.Enabled
            ' Example: if ctrToolItemNew.Visible is False, Enabled becomes False even with
            ' blnNuevo = True.
            ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, blnNuevo)
            ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, blnEditar)
            ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, blnEliminar)
            ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, blnBuscar)
            ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, blnImprimir)
        End Sub

#End Region

        ''' <summary>
        ''' Decides whether dblImporte may be charged against the given record's Saldo. When the
        ''' configuration is ValidarSaldoEnum.Nunca, the balance is not checked at all. Otherwise a
        ''' strictly larger balance passes directly, and any other case returns whatever the
        ''' insufficient-funds prompt returns.
        ''' </summary>
        Private Function ValidarSaldoDisponible(objRegistro As Database.Módulos.Bancos.Cuentas.Registro, dblImporte As Double) As Boolean
            Dim ok As Boolean = False

            If objConfiguración.ValidarSaldo = ValidarSaldoEnum.Nunca Then
                ok = True
            Else
                ' The comparison is strict. Example: Saldo 100 with dblImporte 100 does not pass
                ' here and goes to the prompt.
                If objRegistro.Saldo > dblImporte Then
                    ok = True
                Else
                    ' The configured ValidarSaldo mode is passed to the prompt, so the prompt's
                    ' answer, not this method, decides the result in that case.
                    ok = Módulos.Mensajes.ShowSaldoInsuficiente(Me, objConfiguración.ValidarSaldo, 0)
                End If
            End If

            Return ok
        End Function

        ''' <summary>
        ''' Any key pressed on the form puts the status bar back to the waiting-for-selection
        ''' message.
        ''' </summary>
        Private Sub KeyDown_Handler(sender As Object, e As EventArgs) Handles Me.KeyPress, Me.KeyDown
            ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
        End Sub

        ''' <summary>
        ''' Handles leaving one of the three lookup controls. sender is typed Object, so Valor,
        ''' RegistroRemoto and the record fields are resolved by late binding at run time. The event
        ''' argument e carries the record that gets stored in RegistroSeleccionado.
        ''' </summary>
        Private Sub ctrLostFocus_Handler(ByVal sender As Object, ByVal e As Object)
            Dim blnOK As Boolean = True

            ' Select Case on True runs the first Case whose identity test matches the sender. A
            ' sender that matches none of them skips straight to the re-enable and leave call at
            ' the end.
            Select Case blnOK
                Case sender Is ctrCtaContable
                    ' When Valor is False, the method returns at once, so the re-enable and
                    ' ctrLeave_Handler calls at the end do not run.
                    If Not sender.Valor Then
                        Exit Sub
                    End If

                    If Not sender.RegistroRemoto Is Nothing AndAlso sender.RegistroRemoto.RazónSocial <> Comunes.Constantes.CadenaVacía Then
                        ' If the shown text differs from the selected record's name, the control
                        ' is locked while its text and selection are replaced. The final
                        ' sender.Enabled = True unlocks it again.
                        If ctrCtaContable.Text <> ctrCtaContable.RegistroSeleccionado.RazónSocial Then
                            ctrCtaContable.Enabled = False
                            ctrCtaContable.Text = ctrCtaContable.RegistroSeleccionado.RazónSocial
                            ctrCtaContable.RegistroSeleccionado = e
                        End If

                        ctrNombreCuenta.Text = ctrCtaContable.RegistroSeleccionado.Domicilio

                        ' A valid account moves the form to EditarDetalle, which keeps the account
                        ' and unlocks ctrFolio for the next step.
                        Me.FormularioAcción = FormularioAcciónEnum.EditarDetalle
                        Comandos()

                        ctrFolio.Focus()
                    Else
                        ' With no matching record, the inputs are cleared and focus returns to the
                        ' control so the user can retry. The state does not change.
                        ctrCtaContable.Text = Comunes.Constantes.CadenaVacía
                        ctrNombreCuenta.Text = Comunes.Constantes.CadenaVacía
                        ctrCtaContable.Focus()

                        ChangeNotificación(SQL.Mensajes.ErrorSinRegistro)
                        Me.Cursor = Cursors.Default
                    End If
                Case sender Is ctrFolio
                    If Not sender.Valor Then
                        Exit Sub
                    End If

                    ' A folio is accepted only when the lookup returned a record with a non-empty
                    ' Folio. The form then moves to Captura and puts focus on the date.
                    If Not sender.RegistroRemoto Is Nothing AndAlso sender.RegistroRemoto.Folio <> Comunes.Constantes.CadenaVacía Then
                        If ctrFolio.Text <> ctrFolio.RegistroSeleccionado.Folio Then
                            ctrFolio.Enabled = False
                            ctrFolio.Text = ctrFolio.RegistroSeleccionado.Folio
                            ctrFolio.RegistroSeleccionado = e
                        End If

                        ' Captura keeps objRegistro and the chosen values and only unlocks the
                        ' detail fields.
                        Me.FormularioAcción = FormularioAcciónEnum.Captura
                        Comandos()

                        ctrFecha.Focus()
                    Else
                        ctrFolio.Text = Comunes.Constantes.CadenaVacía
                        ctrFolio.Focus()

                        ChangeNotificación(SQL.Mensajes.ErrorSinRegistro)
                        Me.Cursor = Cursors.Default
                    End If
                Case sender Is ctrCtaContableImporte
                    If Not sender.Valor Then
                        Exit Sub
                    End If

                    ' Unlike the other two cases, this lookup does not change the form state. On
                    ' success it only moves focus on to ctrConceptoGeneral, and it re-enables the
                    ' control inside the branch.
                    If Not sender.RegistroRemoto Is Nothing AndAlso sender.RegistroRemoto.RazónSocial <> Comunes.Constantes.CadenaVacía Then
                        If ctrCtaContableImporte.Text <> ctrCtaContableImporte.RegistroSeleccionado.RazónSocial Then
                            ctrCtaContableImporte.Enabled = False
                            ctrCtaContableImporte.Text = ctrCtaContableImporte.RegistroSeleccionado.RazónSocial
                            ctrCtaContableImporte.RegistroSeleccionado = e
                            ctrCtaContableImporte.Enabled = True
                        End If

                        ctrConceptoGeneral.Focus()
                    Else
                        ctrCtaContableImporte.Text = Comunes.Constantes.CadenaVacía
                        ctrCtaContableImporte.Focus()
                        ChangeNotificación(SQL.Mensajes.ErrorSinRegistro)
                    End If

                    ctrLeave_Handler(sender, System.EventArgs.Empty)
            End Select

            ' Comandos in EditarDetalle or Captura disables the control that was just validated.
            ' This line enables that sender again afterwards, so the chosen account or folio stays
            ' editable.
            sender.Enabled = True
            ctrLeave_Handler(sender, System.EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Routes a search request to the lookup button of the control that asked for it. Senders
        ''' other than the three lookup controls are ignored.
        ''' </summary>
        Private Sub Buscar(ByVal sender As Object)
            Dim blnOK As Boolean = True

            Select Case blnOK
                Case sender Is ctrCtaContable
                    ctrCtaContable.PerformButtonCustomClick()
                Case sender Is ctrFolio
                    ' An empty folio opens the first custom lookup button. Once a folio is typed,
                    ' the second button is used instead.
                    If ctrFolio.Text = Comunes.Constantes.CadenaVacía Then
                        ctrFolio.PerformButtonCustomClick()
                    Else
                        ctrFolio.PerformButtonCustom2Click()
                    End If
                Case sender Is ctrCtaContableImporte
                    ctrCtaContableImporte.PerformButtonCustomClick()
            End Select
        End Sub

    End Class

End Namespace
