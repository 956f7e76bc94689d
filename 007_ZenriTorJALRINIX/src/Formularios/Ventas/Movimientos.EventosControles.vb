' Handles key, focus and change events for the reference, attention, amount and process controls
' of a sales movements form. An empty reference or attention box opens a search, shows the chosen
' record and marks the form modified. A non-empty one locks the form, shows progress and passes a
' lookup operation to the shared background worker, which starts only if it is not already busy.
' Focus on btnProcesar sets a pending flag that txtImporte's focus consumes to open the
' applications dialog, whose selections are summed into the amount. OnModified recomputes CanSave,
' which also enables btnProcesar.
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.Comprobantes
Imports System.ComponentModel
Imports DevComponents.DotNetBar.Controls

Namespace Formularios.Ventas
Partial Public Class Movimientos
  Inherits CatalogForm

#Region "Declaraciones"
  ''' <summary>
  ''' Applications chosen in the dialog. This file assigns it only from a Yes result, so once set it
  ''' stops txtImporte from opening the dialog again.
  ''' </summary>
  Private AplicacionesSeleccionadas As Database.Módulos.Ventas.Aplicaciones.Colección
  ''' <summary>
  ''' Set when btnProcesar gets focus and cleared before the dialog opens, so each focus on
  ''' btnProcesar allows at most one dialog.
  ''' </summary>
  Private ProcesarPendiente As Boolean

  ''' <summary>
  ''' Takes the control itself rather than a sender. An empty reference box fires its first custom
  ''' button and a filled one its second; the attention box always fires its first.
  ''' </summary>
  Private Sub OnKeyUp(ByVal e As Object)
    Select Case True
      Case e Is txtReferenciaRegistro
        If txtReferenciaRegistro.Text = String.Empty Then
          txtReferenciaRegistro.PerformButtonCustomClick()
        Else
          txtReferenciaRegistro.PerformButtonCustom2Click()
        End If
      Case e Is txtÁtención
        txtÁtención.PerformButtonCustomClick()
    End Select
  End Sub

  Private Sub OnLostFocus(ByVal sender As Object, ByVal e As EventArgs)
    ' Late-bound on Object. Nothing is looked up unless the control reports its value as changed
    ' since the last load.
    If sender Is txtReferenciaRegistro AndAlso Not sender.Documento.Modificado Then Return
    If sender Is txtÁtención AndAlso Not sender.Valor.Modificado Then Return

    If sender Is txtReferenciaRegistro AndAlso txtReferenciaRegistro.Text.Trim.Length = 0 Then
      ' An empty reference searches for an exact match on _CódigoReferencia within the currently
      ' selected document type.
      objRegistro = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.VENDOC, Core.Database.Enumeraciones.ModificadoresSqlEnum.Igual, _CódigoReferencia, cmbTipoDocumento.SelectedItem.Código, String.Empty, False)
      If objRegistro IsNot Nothing Then
        Call DisplayRegistro(txtReferenciaRegistro, objRegistro)
        txtReferenciaRegistro.RegistroSeleccionado = objRegistro
        Call OnModified(sender, System.EventArgs.Empty)
        ' The form switches to presenting an existing record before its details are loaded.
        Me.FormularioAcción = FormularioAcciónEnum.PresentarRegistro
        Call GetDetallesRegistro()
        txtDocumentoReferencia.Focus()
      End If
    ElseIf sender Is txtÁtención AndAlso txtÁtención.Text.Trim.Length = 0 Then
      ' The search includes other branches only when the branch's special parameters contain the
      ' collect-from-other-branches flag.
      Dim oClienteSinAgrupar As Object = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.VENCLI, Core.Database.Enumeraciones.ModificadoresSqlEnum.Igual, _Dependencia, 0, String.Empty, objSucursal.ParámetrosEspeciales.Contains(ParámetrosEspeciales_VTA_CobrarDeOtrasSucursales))
      If oClienteSinAgrupar IsNot Nothing Then
        txtÁtención.RegistroSeleccionado = oClienteSinAgrupar
        Call DisplayRegistro(txtÁtención, oClienteSinAgrupar)
        Call OnModified(sender, System.EventArgs.Empty)
      End If
    Else
      ' Text is present. Controls are locked and progress shown, and Refresh paints that state
      ' before the worker starts.
      Me.BloquearControles(True)
      Me.ChangeProgresoControl(True, True)
      Me.ChangeNotificación(MensajeBuscandoInformación)
      Me.Refresh()

      Dim Argumentos As Clases.BackgroundWorker.Argumentos = Nothing
      Select Case True
        Case sender Is txtReferenciaRegistro : Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
        Case sender Is txtÁtención : Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetCliente}
      End Select

      If Argumentos IsNot Nothing AndAlso Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
    End If
  End Sub

  Private Sub OnEnter(ByVal sender As Object, ByVal e As EventArgs)
    ' Entering txtReferenciaRegistro with a changed value asks the worker for the next folio.
    ' Other senders build no arguments and start nothing.
    If Not sender.Valor.Modificado Then Return

    Me.BloquearControles(True)
    Me.ChangeProgresoControl(True, True)
    Me.ChangeNotificación(MensajeBuscandoInformación)
    Me.Refresh()

    Dim Argumentos As Clases.BackgroundWorker.Argumentos = Nothing
    Select Case True
      Case sender Is txtReferenciaRegistro : Argumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
    End Select

    If Argumentos IsNot Nothing AndAlso Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
  End Sub

  Private Sub OnGotFocus(ByVal sender As Object, ByVal e As EventArgs)
    If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
      ' Shows the current length against MaxLength, for example 12 characters typed in a box
      ' limited to 50 shows 12, the message, then 50.
      Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & MensajeCaracteresDisponiblesTextdoxX & FormatNumber(sender.MaxLength, 0)
      If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
        Me.ctrStatusBarCaracteresDisponibles.Visible = True
        Me.ctrStatusBar.RecalcLayout()
      End If
    End If

    If sender Is btnProcesar Then ProcesarPendiente = True
    ' The dialog opens only for a read-only amount with no selections yet, and only right after
    ' btnProcesar had focus.
    If sender Is txtImporte AndAlso txtImporte.IsInputReadOnly AndAlso AplicacionesSeleccionadas Is Nothing AndAlso ProcesarPendiente Then
      ProcesarPendiente = False
      Dim f As New Ventas.Aplicaciones
      f._CódigoReferencia = txtÁtención.RegistroSeleccionado.Código
      f._TipoAplicación = cmbTipoDocumento.SelectedItem
      ' Any result other than Yes leaves AplicacionesSeleccionadas as it was.
      If f.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
        AplicacionesSeleccionadas = f.objColección
      End If
      f.Dispose()
      f = Nothing

      ' The amounts of all selected applications are summed. For example, 100.50 and 49.50 put
      ' 150.00 into txtImporte.
      If AplicacionesSeleccionadas IsNot Nothing AndAlso AplicacionesSeleccionadas.Count > 0 Then
        Dim importe As Decimal = 0
        Dim referencia As String = String.Empty
        For Each oAplicación As Database.Módulos.Ventas.Aplicaciones.Registro In AplicacionesSeleccionadas
          importe += oAplicación.Importe
          If referencia.Length = 0 Then
            referencia = oAplicación.ReferenciaTipoAbreviatura & _Delimitador & oAplicación.ReferenciaFolio
          Else
            referencia &= ControlChars.NewLine & oAplicación.ReferenciaTipoAbreviatura & _Delimitador & oAplicación.ReferenciaFolio
          End If
        Next
        txtImporte.Value = importe
      End If
      ' Focus goes back to btnProcesar. The flag is already cleared, so the next focus on
      ' txtImporte will not reopen the dialog.
      Me.btnProcesar.Focus()
    End If
  End Sub

  Private Sub OnLeave(ByVal sender As Object, ByVal e As EventArgs)
    If Me.ctrStatusBarCaracteresDisponibles.Visible Then
      Me.ctrStatusBarCaracteresDisponibles.Visible = False
      Me.ctrStatusBar.RecalcLayout()
    End If
  End Sub

  Private Sub OnModified(ByVal sender As Object, ByVal e As EventArgs)
    ' Late-bound Bloqueado. Changes made while a control is locked do not mark the form modified.
    If sender.Bloqueado Then Return

    Me.Modificado = True
    If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
      Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & MensajeCaracteresDisponiblesTextdoxX & FormatNumber(sender.MaxLength, 0)
    End If
    Me.ChangeNotificación(TipoCambio)

    ' Saving is allowed only when adding a new record, with a customer selected whose code differs
    ' from _Dependencia, and an amount above zero. An amount of 0 disables btnProcesar.
    Me.CanSave = Me.FormularioAcción = FormularioAcciónEnum.DarAlta
    Me.CanSave = Me.CanSave AndAlso txtÁtención.RegistroSeleccionado IsNot Nothing AndAlso txtÁtención.RegistroSeleccionado.Código <> _Dependencia
    Me.CanSave = Me.CanSave AndAlso txtImporte.Value > 0
    btnProcesar.Enabled = Me.CanSave
  End Sub

#End Region

End Class
End Namespace
