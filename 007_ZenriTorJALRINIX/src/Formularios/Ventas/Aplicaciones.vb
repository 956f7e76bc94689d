' A dialog that spreads a customer payment over that customer's open sales documents and collects
' the resulting applications. When shown, it loads the sales settings and the documents on a
' background worker, then builds one AplicaciónPagos row per document, each tagged with its
' document record. Every change to the received amount or to a row's amount goes through
' ProcesaValores, which recomputes the totals and decides whether Save is enabled. Save turns each
' row with a positive amount into an application record in objColección and ends the dialog with
' DialogResult.Yes. The load reads _CódigoReferencia and _TipoAplicación, so they need to be set
' before the form is shown.
Imports ZenriTor.JALRINIX.Módulos
Imports Etiquetas = ZenriTor.JALRINIX.My.Resources.Etiquetas

Namespace Formularios.Ventas
Public Class Aplicaciones
    Inherits Core.Forms.Templates.CatalogForm

#Region "ATRIBUTOS"
    ''' <summary>
    ''' Receives one application record per row with a positive amount when Save passes its checks;
    ''' it is created there if still Nothing.
    ''' </summary>
    Public WithEvents objColección As Database.Módulos.Ventas.Aplicaciones.Colección

    ''' <summary>
    ''' Customer reference that filters the loaded documents and is copied into each record's
    ''' ReferenciaCliente.
    ''' </summary>
    Public _CódigoReferencia As String = Etiquetas.hen
    ''' <summary>
    ''' Ceiling for the total applied; the default of -1 disables the check in ProcesaValores, while
    ''' any value of 0 or more caps the sum.
    ''' </summary>
    Public _SaldoDisponible As Decimal = Decimal.MinusOne
    ''' <summary>
    ''' Only its Código is read, and only when the special parameter for charging other branches is
    ''' active; code 5 then drops the branch filter.
    ''' </summary>
    Public _TipoAplicación As Database.Módulos.Ventas.Configuración.Movimientos.Registro


    ''' <summary>
    ''' Amount still to apply. Once an amount is received, it is the received amount minus the row
    ''' amounts, rounded to two decimals; otherwise it mirrors the received value.
    ''' </summary>
    Dim tmpABonos As Double = 0

    ''' <summary>
    ''' Loaded on the background worker thread, then read on the UI thread by ProcesaValores and by
    ''' the load completion.
    ''' </summary>
    Private WithEvents objConfiguraciónVentas As Database.Módulos.Ventas.Configuración.Parámetros.Registro
#End Region

#Region "CONSTRUCTORES"

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Called after InitializeComponent, so the designer-created controls already exist.
        InicializaControles()
    End Sub

#End Region

#Region "EVENTOS"

    Private Sub Aplicaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor

        ' If the user's action list for this key contains a permission parameter, that ability is
        ' removed, so each test below is negated.
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ctrToolItemNew.Enabled = CanAddNew
        ctrToolItemEdit.Enabled = CanEdit
        ctrToolItemDelete.Enabled = CanDelete

        ' These containers are the ones that BloquearControles and DesbloquearControles act on
        ' during background work.
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' Starts with no received amount, which ProcesaValores treats as no limit on the applied
        ' sum.
        ctrImporteRecibido.Value = 0

        ctrFaltantePorAplicar.Text = Etiquetas.ipb
        ctrTotal.Text = Etiquetas.ipb

        Show()
        Refresh()
    End Sub

    Private Sub Aplicaciones_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The controls stay locked until RunWorkerCompleted unlocks them, on success or failure.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {
            .Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
        }

        ' The IsBusy guard avoids the exception RunWorkerAsync throws while a run is already in
        ' progress.
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
    End Sub

    Private Sub Aplicaciones_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter acts like Tab, with two exceptions handled below.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True

            If ActiveControl Is ctrImporteRecibido Then
                ' The last control in the panel collection is the first row added, because each
                ' row was brought to the front (index 0) as it was created, so Enter jumps to the
                ' top row.
                If ctrPanelAplicación.Controls.Count > 0 Then ctrPanelAplicación.Controls(ctrPanelAplicación.Controls.Count - 1).Focus()
            Else
                If TypeOf ActiveControl Is Controles.AplicaciónPagos Then
                    With DirectCast(ActiveControl, Controles.AplicaciónPagos)
                        ' Within a row, Enter on the branch field skips straight to the amount
                        ' field.
                        If .ActiveControl Is .ctrSucursal Then
                            .ctrImporte.Focus()
                        Else
                            ProcessTabKey(True)
                        End If
                    End With
                Else
                    ProcessTabKey(True)
                End If
            End If
        End If
    End Sub

    Private Sub Aplicaciones_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Both arrow keys are suppressed for the whole form; they only move focus when a row's
        ' branch field is active.
        Select Case e.KeyCode
            Case Keys.Down
                e.Handled = True
                e.SuppressKeyPress = True

                If TypeOf ActiveControl Is Controles.AplicaciónPagos Then
                    With DirectCast(ActiveControl, Controles.AplicaciónPagos)
                        If .ActiveControl Is .ctrSucursal Then
                            ProcessTabKey(True)
                        End If
                    End With
                End If
            Case Keys.Up
                e.Handled = True
                e.SuppressKeyPress = True

                If TypeOf ActiveControl Is Controles.AplicaciónPagos Then
                    With DirectCast(ActiveControl, Controles.AplicaciónPagos)
                        If .ActiveControl Is .ctrSucursal Then
                            SendKeys.Send(Etiquetas.ipc)
                        End If
                    End With
                End If
            Case Keys.F2
                e.Handled = True
                e.SuppressKeyPress = True

                If TypeOf ActiveControl Is Controles.AplicaciónPagos Then
                    With DirectCast(ActiveControl, Controles.AplicaciónPagos)
                        ' With a received amount, the row gets the lesser of its balance and what
                        ' remains, never below 0: remaining 300 and balance 500 give 300, while
                        ' remaining 800 gives 500. Without a received amount, the full balance is
                        ' used.
                        If ctrImporteRecibido.Value > 0 Then
                            If tmpABonos >= .ctrSaldo.Value Then
                                .ctrImporte.Value = .ctrSaldo.Value
                            Else
                                .ctrImporte.Value = Math.Max(tmpABonos, 0.0)
                            End If
                        Else
                            .ctrImporte.Value = .ctrSaldo.Value
                        End If

                        ' Recalculate before tabbing so the totals and the Save state reflect the
                        ' new amount.
                        ProcesaValores()
                        ProcessTabKey(True)
                    End With
                End If
        End Select
    End Sub

    Private Sub Aplicaciones_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub ctrImporteRecibido_ValueChanged(sender As Object, e As EventArgs) Handles ctrImporteRecibido.ValueChanged
        ' ProcesaValores only overwrites tmpABonos when the received amount is positive, so this
        ' assignment is what resets it to 0 when the field is cleared.
        tmpABonos = ctrImporteRecibido.Value

        ProcesaValores()
    End Sub

    Private Sub ProcesaValores()
        Dim Suma As Decimal = 0

        ' Each panel child is cast to AplicaciónPagos, so the panel must hold only row controls.
        For Each tmpControl As Controles.AplicaciónPagos In ctrPanelAplicación.Controls
            Suma += tmpControl.ctrImporte.Value
        Next

        If ctrImporteRecibido.Value > 0 Then
            ' Example: received 1000 and rows of 600 and 300 leave 100 to apply; overpaying gives
            ' a negative value.
            tmpABonos = FormatNumber(ctrImporteRecibido.Value - Suma, 2)
        End If

        ctrFaltantePorAplicar.Text = FormatNumber(tmpABonos, 2)
        ctrTotal.Text = FormatNumber(Suma, 2)

        Dim Permitir As Boolean = False

        ' Save needs a positive total and nothing left unapplied; with no received amount,
        ' tmpABonos is 0, so any positive total qualifies.
        Permitir = Suma > 0 AndAlso tmpABonos = 0

        If _SaldoDisponible >= 0 Then
            Permitir = Permitir AndAlso Suma <= _SaldoDisponible
        End If

        If Permitir Then
            Dim cnt As Integer = 0

            For Each tmpControl As Controles.AplicaciónPagos In ctrPanelAplicación.Controls
                If tmpControl.ctrImporte.Value > 0 Then cnt += 1
            Next

            ' When one document per payment is configured, exactly one row may carry an amount;
            ' for example, rows of 600 and 400 against 1000 disable Save.
            If objConfiguraciónVentas.UnDocumentoPorPago Then
                Permitir = cnt = 1
            End If
        End If

        ctrGuardar.Enabled = Permitir
    End Sub

    ''' <summary>
    ''' One handler serves both Save and Cancel; the sender's Tag is tested late-bound first, and
    ''' nothing happens unless it passes.
    ''' </summary>
    Private Sub ctrGuardar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
        If Not CBool(Not sender.tag) Then
            If sender Is ctrGuardar Then
                Dim Tipo As Database.Módulos.Ventas.Configuración.Movimientos.Registro = Nothing

                ' All rows with an amount must share one document type; the check runs before any
                ' record is built, so a mixed selection creates nothing.
                For Each tmpControl As Controles.AplicaciónPagos In ctrPanelAplicación.Controls
                    If tmpControl.ctrImporte.Value > 0 Then
                        With DirectCast(tmpControl.Tag, Database.Módulos.Ventas.Documentos.Registro)
                            If Tipo Is Nothing Then Tipo = .Tipo

                            If .Tipo.Código <> Tipo.Código Then
                                Mensajes.ShowAplicacionesDiversas(Me, 0)
                                Exit Sub
                            End If
                        End With
                    End If
                Next

                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Refresh()

                ' Records already in the collection are kept, and new ones are appended.
                If objColección Is Nothing Then objColección = New Database.Módulos.Ventas.Aplicaciones.Colección

                For Each tmpControl As Controles.AplicaciónPagos In ctrPanelAplicación.Controls
                    If tmpControl.ctrImporte.Value > 0 Then
                        Dim Doc As Database.Módulos.Ventas.Documentos.Registro = DirectCast(tmpControl.Tag, Database.Módulos.Ventas.Documentos.Registro)
                        Dim reg As New Database.Módulos.Ventas.Aplicaciones.Registro

                        reg.Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código
                        reg.ReferenciaSucursal = Doc.Sucursal.Código
                        reg.ReferenciaFolio = Doc.Folio
                        reg.ReferenciaCliente = _CódigoReferencia
                        reg.ReferenciaTipo = Doc.Tipo.Código
                        reg.ReferenciaTipoAbreviatura = Doc.Tipo.Abreviatura
                        reg.Importe = tmpControl.ctrImporte.Value
                        ' The next partial-payment number is looked up per document by branch,
                        ' type and folio.
                        reg.NúmeroDeParcialidad = reg.GetNextNúmeroDeParcialidad(Doc.Sucursal.Código, Doc.Tipo.Código, Doc.Folio)
                        ' Balance of the document before this payment is applied.
                        reg.SaldoAnterior = Doc.Saldo
                        reg.ReferenciaUUID = Doc.InformaciónSAT.UUID
                        reg.ReferenciaMétodoDePago = Doc.MétodoDePago.Código
                        reg.DocumentoRelacionado = Doc

                        objColección.Add(reg)
                    End If
                Next

                ' Setting Yes closes the dialog with objColección holding the new applications.
                DialogResult = DialogResult.Yes
            ElseIf sender Is ctrCancelar Then
                DialogResult = DialogResult.Cancel
            End If
        End If
    End Sub

    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Dim tmpColección As New Database.Módulos.Ventas.Documentos.Colección
                    ' Backslashes and single quotes are doubled because the code is concatenated
                    ' into the Where text.
                    Dim CódigoSeguro As String = Replace(Replace(_CódigoReferencia, "\", "\\"), "'", "''")
                    objConfiguraciónVentas = New Database.Módulos.Ventas.Configuración.Parámetros.Registro

                    objConfiguraciónVentas.FillRecord(Nothing)

                    ' AndAlso means _TipoAplicación is only read when the special parameter is
                    ' present. With code 5, the branch condition is left out; otherwise, documents
                    ' are limited to the working branch.
                    If objConfiguraciónVentas.ParámetrosEspeciales.Contains(Constantes.ParámetrosEspeciales_VTA_CobrarDeOtrasSucursales) AndAlso _TipoAplicación.Código = 5 Then
                        tmpColección.FillRecords(New Core.Database.Parámetros() With {.Where = Etiquetas.muy & CódigoSeguro & Etiquetas.muz & 1, .OrderBy = Etiquetas.mva}, True, True, False)
                    Else
                        tmpColección.FillRecords(New Core.Database.Parámetros() With {.Where = Etiquetas.muy & CódigoSeguro & Etiquetas.igf & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & Etiquetas.muz & 1, .OrderBy = Etiquetas.mva}, True, True, False)
                    End If

                    objArgumentos.Resultado = tmpColección
            End Select

            ' Exceptions are stored in the arguments rather than rethrown, so RunWorkerCompleted
            ' can report them on the UI thread.
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos
        Catch ex As Exception
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)

        If objArgumentos.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    Dim tmpColección As Database.Módulos.Ventas.Documentos.Colección = DirectCast(objArgumentos.Resultado, Database.Módulos.Ventas.Documentos.Colección)

                    ' Hiding and suspending the panel while rows are added avoids a relayout for
                    ' every row.
                    ctrPanelAplicación.Visible = False
                    ctrPanelAplicación.SuspendLayout()

                    For Each Doc As Database.Módulos.Ventas.Documentos.Registro In tmpColección
                        Dim Apli As New Controles.AplicaciónPagos With {
                            .Tag = Doc
                        }
                        Apli.ctrSucursal.Text = Doc.Sucursal.Código
                        Apli.ctrTipo.Text = Doc.Tipo.Nombre
                        Apli.ctrTipo.Text = Doc.Tipo.Nombre
                        Apli.ctrFolio.Text = Doc.Folio
                        Apli.ctrFechaEmisión.Text = Doc.Fecha.ToString(Etiquetas.huh)
                        Apli.ctrFechaVencimiento.Text = Doc.FechaDeVencimiento.ToString(Etiquetas.huh)
                        Apli.ctrSaldo.Value = Doc.Saldo
                        Apli.ctrImporte.Value = 0

                        ctrEstiloProvider.SetEstilo(Apli, Etiquetas.hec)
                        InicializaControl(Apli)

                        ' Edits to a row's amount recalculate the totals and Save availability.
                        AddHandler Apli.ImporteChanged, Sub(o) ProcesaValores()

                        ctrPanelAplicación.Controls.Add(Apli)

                        ' Docking each row to the top while bringing it to the front keeps the
                        ' rows in collection order from top to bottom.
                        Apli.Dock = DockStyle.Top
                        Apli.BringToFront()
                    Next

                    ctrPanelAplicación.ResumeLayout(False)
                    ctrPanelAplicación.PerformLayout()

                    ctrPanelAplicación.Visible = True

                    If objConfiguraciónVentas.UnDocumentoPorPago Then
                        ctrEstatus.Visible = True
                        ctrEstatus.StartFlash(-1)
                    End If

                    ctrImporteRecibido.Focus()

                    ChangeNotificación(Etiquetas.hts)
                    Cursor = Cursors.Default
                    ' Exiting here skips the close at the end, which a load therefore reaches only
                    ' when it fails.
                    Exit Sub
            End Select
        ElseIf objArgumentos.HasExcepción Then
            ' MySQL errors get the detailed error dialog, and any other exception gets the generic
            ' one.
            If TypeOf (objArgumentos.Excepción) Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación(Etiquetas.hts)
                ChangeProgresoControl(False, True)

                DesbloquearControles(True)

                Cursor = Cursors.Default

                Mensajes.ShowErrorMessage(DirectCast(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Etiquetas.het, True, Nothing, 0)
            Else
                ChangeProgresoControl(False, True)

                DesbloquearControles(True)
                ChangeNotificación(Etiquetas.hts)
                Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
            End If
        End If

        ' A load that failed closes the form instead of leaving it open without rows.
        If objArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Los_datos_han_sido_guardados
            Close()
        End If
    End Sub

#End Region

End Class
End Namespace
