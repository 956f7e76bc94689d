' Drives the Transacciones form: choosing a record, loading its net balance, opening send and
' receipt documents, printing, and setting date ranges. A lookup starts in the header find
' control. Blank text calls BuscarRegistro, and other text runs the GetRegistro operation on
' ctrBackgroundWorker. A chosen record goes through ViewGetRegistro, which locks the form and
' starts OtrosUsos2. Each background request is a BackgroundWorker.Argumentos whose Operación
' picks a branch in ctrBackgroundWorker1_DoWork. objRegistro must be set before any operation or
' print that reads its Cliente, Proveedor or Nombre.
Imports DevComponents.AdvTree
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Cooperativas
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.Cooperativas
Partial Public Class Transacciones
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' SaldoNetoSocio holds the member's net balance (customer balance minus supplier balance) once OtrosUsos2
    ''' has run. cxl is compared with CooperativaRecepciones and passed unchanged to every print
    ''' routine.
    ''' </summary>
    Private SaldoNetoSocio As Double, cxl As String

    ''' <summary>
    ''' Escapes a value for a single-quoted SQL literal by doubling backslashes and single quotes,
    ''' so O'Neil becomes O''Neil and a\b becomes a\\b. Percent and underscore are left as they are,
    ''' so inside LIKE patterns they still act as wildcards.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("\", "\\").Replace("'", "''")
    End Function

#If False Then ' Transacciones (007): repite el objRegistro de .Formulario (una copia)
    ''' <summary>
    ''' The enclosing #If False keeps this declaration out of the build, so it has no effect at run
    ''' time.
    ''' </summary>
    Public Overridable Property objRegistro As Database.Módulos.Cooperativas.Pescadores.Registro
#End If

    ''' <summary>
    ''' Applies a requested enabled state to the toolbar items, and every parameter defaults to
    ''' True. New, Edit, Delete, Search and Print are forced off while hidden, whatever the
    ''' argument. Save and Close follow their arguments directly.
    ''' </summary>
    Private Sub ViewActionChange(Optional ByVal boolSave As Boolean = True, Optional ByVal boolClose As Boolean = True, Optional ByVal boolNew As Boolean = True, Optional ByVal boolEdit As Boolean = True, Optional ByVal boolDelete As Boolean = True, Optional ByVal boolSearch As Boolean = True, Optional ByVal boolPrint As Boolean = True) Handles Me.ToolBarItemActionChange

        Me.ctrToolItemSave.Enabled = boolSave
        Me.ctrToolItemClose.Enabled = boolClose
        ' The main menu Close entry mirrors the toolbar Close item so both stay in step.
        Me.ctrMainMenuClose.Enabled = Me.ctrToolItemClose.Enabled

        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible, boolNew, False)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible, boolEdit, False)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible, boolDelete, False)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible, boolSearch, False)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible, boolPrint, False)

    End Sub
    ''' <summary>
    ''' Rebuilds the Export Excel state from scratch: it starts disabled and is switched on only
    ''' when cxl differs from CooperativaRecepciones, the tree has nodes, and the selected node's
    ''' Tag is a Ventas or Compras document record. No selection, or a Tag of any other type, leaves
    ''' it disabled.
    ''' </summary>
    Private Sub ViewHeaderActionChange(ByVal sender As Object, ByVal e As EventArgs)

        Me.ctrFooterButtonExportExcel.Enabled = False

        If Me.cxl <> Constantes.CooperativaRecepciones Then

            If Me.ctrAdvTree.Nodes.Count <> 0 Then
                If Not Me.ctrAdvTree.SelectedNode Is Nothing Then
                    If Not Me.ctrAdvTree.SelectedNode.Tag Is Nothing Then
                        Me.ctrFooterButtonExportExcel.Enabled = (Me.cxl <> Constantes.CooperativaRecepciones AndAlso (TypeOf Me.ctrAdvTree.SelectedNode.Tag Is Database.Módulos.Ventas.Documentos.Registro OrElse TypeOf Me.ctrAdvTree.SelectedNode.Tag Is Database.Módulos.Compras.Documentos.Registro))
                    End If
                End If
            End If


        End If

    End Sub
    ''' <summary>
    ''' Tells the user the form is waiting for a selection once the header selection is cleared.
    ''' </summary>
    Private Sub ViewHeaderSelectionCleared(ByVal e As Object)

        Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)

    End Sub
    ''' <summary>
    ''' Acts only when the first argument is the header find control; any other caller passes
    ''' through with no effect. Given a record, it fixes the find control on its Código, shows the
    ''' Nombre in the footer, locks the form and starts OtrosUsos2 to compute SaldoNetoSocio. Given
    ''' Nothing, it prompts the user instead.
    ''' </summary>
    Private Sub ViewGetRegistro(ByVal e As Object, ByVal o As Object) Handles Me.FormClosing

        If e Is Me.ctrHeaderControlFind Then

            objRegistro = o
            If objRegistro Is Nothing Then

                Me.ChangeNotificación(Constantes.MensajeSeleccioneRegistro)

                ' Focus is attempted only while the find control is enabled, so it is still
                ' available for a new entry.
                If Me.ctrHeaderControlFind.Enabled Then Me.ctrHeaderControlFind.Focus()

            Else

                ' Disabling the find control keeps the chosen record fixed while the rest of the
                ' form works on it.
                Me.ctrHeaderControlFind.Enabled = False
                Me.ctrHeaderControlFind.Text = objRegistro.Código
                Me.ctrHeaderControlFind.RegistroSeleccionado = o
                objRegistro = o
                Me.ctrFooterControlName.Text = objRegistro.Nombre

                Me.BloquearControles(True)

                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
                ' Refresh repaints the locked controls and progress indicator before the
                ' background work starts.
                Me.Refresh()

                Dim objArgumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.OtrosUsos2}
                ' If the worker is already running, this request is dropped rather than queued,
                ' and the balance is not recomputed for this selection.
                If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Forwards a run-find request from the find control to its custom button, as if that button
    ''' had been clicked.
    ''' </summary>
    Private Sub view_HeaderControlFind_RunFindClick(ByVal e As Object)

        If e Is Me.ctrHeaderControlFind Then
            Me.ctrHeaderControlFind.PerformButtonCustomClick()
        End If

    End Sub
    ''' <summary>
    ''' Reacts only to edits made while the control's parent has focus, so text set from code does
    ''' not start a lookup. Blank or whitespace-only text calls BuscarRegistro with a Contiene match
    ''' and loads any record found at once. Other text starts GetRegistro on the worker.
    ''' </summary>
    Private Sub view_HeaderControlFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender.Parent.Focused Then

            If Me.ctrHeaderControlFind.Text.Trim.Length = 0 Then

                objRegistro = BuscarRegistro(Me, AplicacionesEnum.COOPES, ModificadoresSqlEnum.Contiene, Me.ctrHeaderControlFind.Text, 0, Constantes.CooperativaRecepciones, False)

                If objRegistro Is Nothing = False Then

                    Me.ctrHeaderControlFind.RegistroSeleccionado = objRegistro

                    ViewGetRegistro(Me.ctrHeaderControlFind, Me.ctrHeaderControlFind.RegistroSeleccionado)
                    ' Handing the same sender on marks the form as modified only if that sender
                    ' itself has focus.
                    view_CtrHeaderControlTrim_TextChanged(sender, EventArgs.Empty)

                End If

            Else

                Me.BloquearControles(True)

                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
                Me.Refresh()

                Dim objArgumentos As BackgroundWorker.Argumentos = Nothing

                ' Only the find control produces a request; for any other sender no operation is
                ' started.
                If sender Is Me.ctrHeaderControlFind Then

                    objArgumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}

                End If

                If Not objArgumentos Is Nothing Then
                    ' A busy worker causes this search to be skipped.
                    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Shows a used-of-maximum character count for text boxes, formatted by FormatNumber with zero
    ''' decimals. For example, 12 characters in a 50-character box show 12, then CaracteresOf, then
    ''' 50. The status bar is relaid out only when the panel was hidden, which avoids a layout pass
    ''' on every focus change.
    ''' </summary>
    Private Sub view_CtrHeaderControlTrim_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then

            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.CaracteresOf & FormatNumber(sender.MaxLength, 0)
            If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Hides the character count again when focus leaves; layout is recalculated only if it was
    ''' showing.
    ''' </summary>
    Private Sub view_CtrHeaderControlTrim_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub
    ''' <summary>
    ''' Only changes made while the sender has focus mark the form as Modificado, so values set from
    ''' code leave the flag untouched.
    ''' </summary>
    Private Sub view_CtrHeaderControlTrim_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender.Focused Then
            ' Raising the end date's MinDate to the new start date keeps an earlier end from being
            ' chosen; a start of 10 March rules out 9 March as the end.
            If sender Is Me.ctrFooterSaleDateBefore Then Me.ctrFooterSaleDateAfter.MinDate = Me.ctrFooterSaleDateBefore.Value
            Me.Modificado = True
            Me.ChangeNotificación(Constantes.MensajeEsperandoInformación)
        End If

    End Sub
    ''' <summary>
    ''' One handler serves every listed footer and toolbar control. It branches on which control
    ''' raised the click and ignores clicks from disabled controls. sender is used late-bound, so
    ''' each control must expose an Enabled property.
    ''' </summary>
    Private Sub view_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrFooterButtonClose.Click, ctrToolItemDocumentsLiquidationSend.Click, ctrToolItemDocumentsLiquidationReceipt.Click, ctrFooterButtonExportExcel.Click, ctrFooterButtonImprimirCorte.Click, ctrFooterButtonImprimirSaldo.Click, ctrFooterButtonExpandNodes.Click, ctrFooterButtonCollapseNodes.Click, ctrFooterButtonDateNow.Click, ctrFooterButtonDateCurrentWeek.Click, ctrFooterButtonDateCurrentMonth.Click, ctrFooterButtonDateCurrentYear.Click

        If sender.Enabled Then

            If sender Is Me.ctrFooterButtonClose Then

                ' Setting DialogResult closes the form when it is shown as a dialog, handing
                ' Cancel back to the caller.
                Me.DialogResult = DialogResult.Cancel

            ElseIf sender Is Me.ctrToolItemDocumentsLiquidationSend Then

                Dim boolResultado As Boolean = False

                ' Opens Documentos for a send (Envío) on the current objRegistro, passing the
                ' loaded configuration and tax list. The receipt branch below differs only in
                ' TipoDocumento and in printing with ConfiguraciónRecepciones.
                Dim frmFormulario As New Documentos With {.HelpId = Me.HelpId, .TipoDocumento = Documentos.TipoDocumentoEnum.Envío, .objPescador = objRegistro, .ClasificaciónEnvíos = Me.Configuración.ClasificaciónEnvíos, .ClasificaciónRecepciones = Me.Configuración.ClasificaciónRecepciones, .objConfiguraciónImpresión = Me.Configuración.ConfiguraciónEnvíos, .objImpuestos = Me.lstImpuestos}

                ' Only a Yes result counts as a saved document; any other result takes the Else
                ' path.
                boolResultado = (frmFormulario.ShowDialog(Me) = DialogResult.Yes)

                ' The dialog is disposed explicitly because a form closed after ShowDialog is
                ' hidden, not disposed.
                frmFormulario.Dispose()

                If boolResultado Then

                    Me.BloquearControles(True)

                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
                    Me.Refresh()

                    ' After a saved document, SaldoNetoSocio is recomputed from the current client
                    ' and supplier balances through OtrosUsos2.
                    Dim objArgumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.OtrosUsos2}
                    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

                Else

                    ' When nothing was saved, focus returns to the start date.
                    Me.ctrFooterSaleDateBefore.Focus()

                End If

            ElseIf sender Is Me.ctrToolItemDocumentsLiquidationReceipt Then

                Dim boolResultado As Boolean = False

                ' Same flow as the send branch, for a receipt (Recepción) printed with
                ' ConfiguraciónRecepciones.
                Dim frmFormulario As New Documentos With {.HelpId = Me.HelpId, .TipoDocumento = Documentos.TipoDocumentoEnum.Recepción, .objPescador = objRegistro, .ClasificaciónEnvíos = Me.Configuración.ClasificaciónEnvíos, .ClasificaciónRecepciones = Me.Configuración.ClasificaciónRecepciones, .objConfiguraciónImpresión = Me.Configuración.ConfiguraciónRecepciones, .objImpuestos = Me.lstImpuestos}

                boolResultado = (frmFormulario.ShowDialog(Me) = DialogResult.Yes)

                frmFormulario.Dispose()

                If boolResultado Then

                    Me.BloquearControles(True)

                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
                    Me.Refresh()

                    Dim objArgumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.OtrosUsos2}
                    If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

                Else

                    Me.ctrFooterSaleDateBefore.Focus()

                End If

            ElseIf sender Is Me.ctrFooterButtonExportExcel Then

                ' The Tag type picks the print routine: a Ventas document prints as a send, a
                ' Compras document as a receipt. ViewHeaderActionChange enables this button only
                ' when the selected node's Tag is one of these two types.
                Me.Cursor = Cursors.WaitCursor

                If TypeOf Me.ctrAdvTree.SelectedNode.Tag Is Database.Módulos.Ventas.Documentos.Registro Then

                    ImpresiónDirecta.ImprimeCooperativaEnvío(Me, Me.Configuración.ConfiguraciónEnvíos, Me.cxl, Me.ctrAdvTree.SelectedNode.Tag)

                ElseIf TypeOf Me.ctrAdvTree.SelectedNode.Tag Is Database.Módulos.Compras.Documentos.Registro Then

                    ImpresiónDirecta.ImprimeCooperativaRecepción(Me, Me.Configuración.ConfiguraciónRecepciones, Me.cxl, Me.ctrAdvTree.SelectedNode.Tag)

                End If

                Me.Cursor = Cursors.Default

            ElseIf sender Is Me.ctrFooterButtonImprimirCorte Then

                ' Prints the corte for the start date, splitting the listed documents into sales
                ' and purchases first.
                Me.Cursor = Cursors.WaitCursor

                Dim objVentas As New Database.Módulos.Ventas.Documentos.Colección
                Dim objCompras As New Database.Módulos.Compras.Documentos.Colección

                ' Recorremos los resultados para separar las ventas de las compras.
                '
                With Me.ctrAdvTree.Nodes

                    ' Only the tree's top-level Nodes collection is walked, so child nodes are not
                    ' collected, and nodes whose Tag has another type are skipped.
                    For Each item As DevComponents.AdvTree.Node In Me.ctrAdvTree.Nodes
                        If TypeOf item.Tag Is Database.Módulos.Ventas.Documentos.Registro Then

                            ' Corte de ventas.
                            '
                            objVentas.Add(item.Tag)

                        ElseIf TypeOf item.Tag Is Database.Módulos.Compras.Documentos.Registro Then

                            ' Corte de Compras.
                            '
                            objCompras.Add(item.Tag)

                        End If
                    Next

                End With

                ' CDbl reads the payment and pending amounts from the footer text, so both boxes
                ' must hold numbers in the current culture's format or the conversion throws here.
                ImpresiónDirecta.ImprimeCooperativaCorte(Me, Me.Configuración.ConfiguraciónCorte, Me.cxl, Me.ctrFooterSaleDateBefore.Value, objRegistro, objVentas, objCompras, CDbl(Me.ctrFooterAmountPayment.Text), CDbl(Me.ctrFooterAmountByPay.Text))

                ' Limpiamos.
                objVentas = Nothing
                objCompras = Nothing

                Me.Cursor = Cursors.Default

            ElseIf sender Is Me.ctrFooterButtonImprimirSaldo Then


                ' Prints the balance using the pending footer amount, converted with CDbl in the
                ' same way as the corte.
                Me.Cursor = Cursors.WaitCursor

                ImpresiónDirecta.ImprimeCooperativaSaldo(Me, Me.Configuración.ConfiguraciónSaldo, Me.cxl, objRegistro, CDbl(Me.ctrFooterAmountByPay.Text))

                Me.Cursor = Cursors.Default

            ElseIf sender Is Me.ctrFooterButtonExpandNodes Then

                ' Expands every node, then scrolls the selected node back into view, because
                ' expanding can push it off screen.
                Me.ctrAdvTree.ExpandAll()

                If Not Me.ctrAdvTree.SelectedNode Is Nothing Then
                    Me.ctrAdvTree.SelectedNode.EnsureVisible()
                End If

                ' RecalcLayout updates the tree's layout after the bulk change; focus goes to the
                ' tree only while it is enabled.
                Me.ctrAdvTree.RecalcLayout()

                If Me.ctrAdvTree.Enabled Then Me.ctrAdvTree.Focus()

            ElseIf sender Is Me.ctrFooterButtonCollapseNodes Then

                ' Collapses all nodes and refreshes the layout, returning focus to the tree only
                ' while it is enabled.
                Me.ctrAdvTree.CollapseAll()

                Me.ctrAdvTree.RecalcLayout()

                If Me.ctrAdvTree.Enabled Then Me.ctrAdvTree.Focus()

            ElseIf sender Is Me.ctrFooterButtonDateNow Then

                ' Today is midnight and Now includes the current time, so the range covers today
                ' up to this moment.
                Me.ctrFooterSaleDateBefore.Value = Today
                Me.ctrFooterSaleDateAfter.Value = Now
                Me.ctrFooterSaleDateAfter.Focus()

                ' Calls the KeyPress handler with character 13 (Enter) after focusing the end
                ' date, as if Enter had been pressed there. Each date preset below ends the same
                ' way.
                Me.view_CtrHeaderControlTrim_KeyPress(Me, New KeyPressEventArgs(Convert.ToChar(13)))

            ElseIf sender Is Me.ctrFooterButtonDateCurrentWeek Then

                Dim datDate As Date = Today

                ' Starts at midnight today and steps back one day at a time until Monday, and stays
                ' put if today is Monday. A Thursday, for example, steps back 3 days.
                Do While datDate.DayOfWeek <> DayOfWeek.Monday
                    datDate = datDate.AddDays(-1)
                Loop

                Me.ctrFooterSaleDateBefore.Value = datDate
                ' Every preset range ends at Now, so it always reaches the current moment.
                Me.ctrFooterSaleDateAfter.Value = Now
                Me.ctrFooterSaleDateAfter.Focus()

                Me.view_CtrHeaderControlTrim_KeyPress(Me, New KeyPressEventArgs(Convert.ToChar(13)))

            ElseIf sender Is Me.ctrFooterButtonDateCurrentMonth Then

                ' DateSerial gives the first day of the current month at midnight, so any day in
                ' March starts the range on 1 March.
                Me.ctrFooterSaleDateBefore.Value = DateSerial(Now.Year, Now.Month, 1)
                Me.ctrFooterSaleDateAfter.Value = Now
                Me.ctrFooterSaleDateAfter.Focus()

                Me.view_CtrHeaderControlTrim_KeyPress(Me, New KeyPressEventArgs(Convert.ToChar(13)))

            ElseIf sender Is Me.ctrFooterButtonDateCurrentYear Then

                ' The year preset starts on 1 January of the current year at midnight.
                Me.ctrFooterSaleDateBefore.Value = DateSerial(Now.Year, 1, 1)
                Me.ctrFooterSaleDateAfter.Value = Now
                Me.ctrFooterSaleDateAfter.Focus()

                Me.view_CtrHeaderControlTrim_KeyPress(Me, New KeyPressEventArgs(Convert.ToChar(13)))

            End If

        End If

    End Sub
    ''' <summary>
    ''' Runs on the worker thread. Exceptions are caught and returned in the arguments rather than
    ''' thrown, so the completion side must check HasExcepción. e.Result is always set.
    ''' </summary>
    Private Sub ctrBackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        ' DirectCast throws for any argument that is not a BackgroundWorker.Argumentos, and it
        ' runs before the Try, so that failure is not caught below.
        Dim objArgumentos As BackgroundWorker.Argumentos = DirectCast(e.Argument, BackgroundWorker.Argumentos)

        Try

            ' GetRegistro and OtrosUsos1 put their data in Resultado. CargandoInformación and
            ' OtrosUsos2 write form fields instead (Configuración, lstImpuestos, SaldoNetoSocio).
            ' An unlisted operation does no work but still reports success.
            Select Case objArgumentos.Operación

                Case BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' Fresh configuration and tax objects are created and filled with no filter;
                    ' these are the values later handed to Documentos and to the print routines.
                    Me.Configuración = New Database.Módulos.Cooperativas.Configuración.Parámetros.Registro
                    Me.lstImpuestos = New Database.Módulos.Generales.Impuestos.Colección
                    Me.Configuración.FillRecord(Nothing)
                    Me.lstImpuestos.FillRecords(Nothing)

                Case BackgroundWorker.OperacionesEnum.GetRegistro

                    ' The find text is read when the work runs; empty text loads every record with
                    ' no filter.
                    If Me.ctrHeaderControlFind.Text.Length = 0 Then

                        objArgumentos.Resultado = New Database.Módulos.Cooperativas.Pescadores.Colección
                        objArgumentos.Resultado.FillRecords()

                    Else

                        objArgumentos.Resultado = New Database.Módulos.Cooperativas.Pescadores.Colección
                        ' Matches the exact Código or any Nombre containing the text, ordered by
                        ' Nombre and built on the Proveedores field names. For example, ana gives
                        ' Código='ana' OR Nombre LIKE '%ana%'.
                        objArgumentos.Resultado.FillRecords(New Parámetros With {.Where = Database.Tablas.Compras.Proveedores.Fields.Código.ToString & "='" & TextoSql(Me.ctrHeaderControlFind.Text) & "' OR " & Database.Tablas.Compras.Proveedores.Fields.Nombre.ToString & " LIKE '%" & TextoSql(Me.ctrHeaderControlFind.Text) & "%'", .OrderBy = Database.Tablas.Compras.Proveedores.Fields.Nombre.ToString})

                    End If

                Case BackgroundWorker.OperacionesEnum.OtrosUsos1

                    ' Traemos las ventas.
                    '
                    Dim objVentas As New Database.Módulos.Ventas.Documentos.Colección
                    With objVentas

                        ' Selects sales of the working branch with type Venta and status Guardado,
                        ' dated inside the footer range. BETWEEN includes both ends. It also
                        ' requires the record's client, not deleted, and no destination branch,
                        ' ordered by Fecha. Dates go into the text through FormatoFechaHora.
                        .FillRecords(New Parámetros With {.Where = Database.Tablas.Ventas.Documentos.Fields.Sucursal.ToString & "=" & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & " AND " & Database.Tablas.Ventas.Documentos.Fields.Tipo.ToString & "=" & CInt(Database.Módulos.TipoDocumento.Venta) & " AND " & Database.Tablas.Ventas.Documentos.Fields.Estatus.ToString & "=" & CInt(Database.Módulos.EstatusDocumento.Guardado) & " AND " & Database.Tablas.Ventas.Documentos.Fields.Fecha.ToString & " BETWEEN '" & Format(Me.ctrFooterSaleDateBefore.Value, Constantes.FormatoFechaHora) & "' AND '" & Format(Me.ctrFooterSaleDateAfter.Value, Constantes.FormatoFechaHora) & "' AND " & Database.Tablas.Ventas.Documentos.Fields.Cliente.ToString & "='" & TextoSql(objRegistro.Cliente.Código) & "' AND " & Database.Tablas.Ventas.Documentos.Fields.Eliminado.ToString & "=" & Constantes.EstatusActivo & Constantes.SqlAnd & Database.Tablas.Ventas.Documentos.Fields.IdSucursalDestino.ToString & " IS NULL", .OrderBy = Database.Tablas.Ventas.Documentos.Fields.Fecha.ToString}, True, False, False)

                    End With

                    Dim objCompras As New Database.Módulos.Compras.Documentos.Colección
                    With objCompras

                        ' Purchases use the same filter with type Compra and the record's supplier
                        ' code instead of the client.
                        .FillRecords(New Parámetros With {.Where = Database.Tablas.Compras.Documentos.Fields.Sucursal.ToString & "=" & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & " AND " & Database.Tablas.Compras.Documentos.Fields.Tipo.ToString & "=" & CInt(Database.Módulos.TipoDocumento.Compra) & " AND " & Database.Tablas.Compras.Documentos.Fields.Estatus.ToString & "=" & CInt(Database.Módulos.EstatusDocumento.Guardado) & " AND " & Database.Tablas.Compras.Documentos.Fields.Fecha.ToString & " BETWEEN '" & Format(Me.ctrFooterSaleDateBefore.Value, Constantes.FormatoFechaHora) & "' AND '" & Format(Me.ctrFooterSaleDateAfter.Value, Constantes.FormatoFechaHora) & "' AND " & Database.Tablas.Compras.Documentos.Fields.Proveedor.ToString & "='" & TextoSql(objRegistro.Proveedor.Código) & "' AND " & Database.Tablas.Compras.Documentos.Fields.Eliminado.ToString & "=" & Constantes.EstatusActivo & Constantes.SqlAnd & Database.Tablas.Compras.Documentos.Fields.IdSucursalDestino.ToString & " IS NULL", .OrderBy = Database.Tablas.Compras.Documentos.Fields.Fecha.ToString}, True)

                    End With

                    ' Index 0 holds the sales and index 1 the purchases, so the consumer must
                    ' unpack them in that order.
                    objArgumentos.Resultado = New Object() {objVentas, objCompras}

                Case BackgroundWorker.OperacionesEnum.OtrosUsos2

                    Dim dtbDatos As DataTable = Nothing

                    ' Consulta is reached through late binding on the collection, so it is
                    ' resolved at run time. The filter selects the client by code plus the
                    ' ConsultaEliminadoRegistro condition.
                    dtbDatos = CObj(New Database.Módulos.Ventas.Clientes.Colección).Consulta(New Parámetros With {.Where = Database.Tablas.Ventas.Clientes.Fields.Código.ToString & "='" & TextoSql(objRegistro.Cliente.Código) & "' AND " & Constantes.ConsultaEliminadoRegistro})

                    ' Only a single matching row updates SaldoNetoSocio. With zero or several rows it keeps
                    ' its earlier value.
                    If Not dtbDatos Is Nothing AndAlso dtbDatos.Rows.Count = 1 Then
                        ' The Balance cell is converted implicitly to Double, and a DBNull value
                        ' fails that conversion and lands in the Catch.
                        Me.SaldoNetoSocio = dtbDatos.Rows(0).Item(Database.Tablas.Ventas.Clientes.Fields.Balance.ToString)
                    End If

                    dtbDatos = Nothing

                    ' Same lookup for the supplier code. A client balance of 1,500 and a supplier
                    ' balance of 400 leave SaldoNetoSocio at 1,100.
                    dtbDatos = CObj(New Database.Módulos.Compras.Proveedores.Colección).Consulta(New Parámetros With {.Where = Database.Tablas.Compras.Proveedores.Fields.Código.ToString & "='" & TextoSql(objRegistro.Proveedor.Código) & "' AND " & Constantes.ConsultaEliminadoRegistro})

                    If Not dtbDatos Is Nothing AndAlso dtbDatos.Rows.Count = 1 Then
                        ' The supplier balance is subtracted from whatever SaldoNetoSocio holds at this
                        ' point.
                        Me.SaldoNetoSocio -= dtbDatos.Rows(0).Item(Database.Tablas.Compras.Proveedores.Fields.Balance.ToString)
                    End If

                    dtbDatos = Nothing

            End Select

            With objArgumentos

                ' Reaching this point means the chosen branch finished without throwing.
                .OperaciónCorrecta = True
                e.Result = objArgumentos

            End With

        Catch ex As Exception

            With objArgumentos

                .Excepción = ex
                .HasExcepción = True
                .OperaciónCorrecta = False

                e.Result = objArgumentos

            End With

        End Try

    End Sub

End Class
End Namespace
