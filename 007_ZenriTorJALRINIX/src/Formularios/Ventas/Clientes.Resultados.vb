' Handles each background operation's result on the UI thread once the worker finishes, and routes
' it to the matching handler. On success the completion handler clears the modified flag, hides
' progress and unlocks controls, then dispatches by operation: binding the list from the initial
' load, proposing the next folio, looking up the customer record, or resolving the business-line,
' customer-type and SAT fiscal-regime search boxes. The lookup handlers share one pattern: if the
' box holds text and the result is a single row whose Id equals that text, the row is selected
' directly; otherwise the rows fill the box's pick list. Many paths reset the screen by setting
' FormularioAcción to Desbloquear, then Bloquear, calling CargarElementos after each, then restore
' the ready notice and the default cursor.
Imports DevComponents.DotNetBar.Controls
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Módulos
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes

Namespace Formularios.Ventas
Partial Public Class Clientes

#Region "Propiedades"

#End Region

#Region "Métodos"

#Region "Controles"

    ''' <summary>
    ''' Binds the initial load's rows to the combo. DisplayMember and ValueMember are set before
    ''' DataSource so the binding uses the Nombre and Id columns from the start.
    ''' </summary>
    Private Sub CargandoInformación(Resultados As Object)
        cmbTipoRegimenFiscal.DisplayMember = Registro.Campos.Nombre
        cmbTipoRegimenFiscal.ValueMember = Registro.Campos.Id
        cmbTipoRegimenFiscal.DataSource = Resultados

        ' When a database action is set, controls are unlocked, loaded and their visuals built,
        ' then locked again. With no action (Nada) the form only disables chkEnFicha.
        If DatabaseAcción <> DatabaseAcciónEnum.Nada Then
            FormularioAcción = FormularioAcciónEnum.Desbloquear
            CargarElementos()
            GenerarElementosVisuales()

            FormularioAcción = FormularioAcciónEnum.Bloquear
            CargarElementos()
        Else
            chkEnFicha.Enabled = False
        End If

        ChangeNotificación(Constantes.NotificaciónListo)
        Me.Cursor = Cursors.Default

        ' When opened by a PuntoDeVenta.Documentos owner to add a customer, and adding is allowed,
        ' the name box is filled with RazonSocialDefault and its custom button is fired at once.
        ' Otherwise the name box gets focus only if enabled.
        If Me.Owner IsNot Nothing AndAlso TypeOf Me.Owner Is Formularios.PuntoDeVenta.Documentos AndAlso CanAddNew AndAlso DatabaseAcción = DatabaseAcciónEnum.Agregar Then
            txtNombres.Text = RazonSocialDefault
            txtNombres.PerformButtonCustomClick()
        ElseIf txtNombres.Enabled Then
            txtNombres.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Receives the next folio as text. Both branches end in Editar mode with focus on the cancel
    ''' button; only the value placed in txtId differs.
    ''' </summary>
    Private Sub GetSiguienteFolio(Resultados As Object)
        If Resultados.ToString.Length > 0 Then
            txtId.Text = Resultados.ToString
            txtId.Focus()

            FormularioAcción = FormularioAcciónEnum.Editar
            CargarElementos()
            ChangeNotificación(Constantes.NotificaciónListo)
            Me.Cursor = Cursors.Default
            btnCancelar.Focus()
        Else
            ' With no folio returned, a first value is built as MaxLength - 1 zeros followed by
            ' CaracterInicialSerie, so it fills the box exactly; with MaxLength 6 that is five
            ' zeros plus that character.
            txtId.Text = New String("0"c, txtId.MaxLength - 1) & Constantes.CaracterInicialSerie
            txtId.Focus()

            FormularioAcción = FormularioAcciónEnum.Editar
            CargarElementos()
            ChangeNotificación(Constantes.NotificaciónListo)
            Me.Cursor = Cursors.Default
            btnCancelar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Interprets the customer lookup differently for each DatabaseAcción; modes other than
    ''' Agregar, Editar and Ver do nothing.
    ''' </summary>
    Private Sub GetRegistro(Resultados As Object)
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Agregar
                ' When adding, an empty result means the Id is free, so the form moves to Editar
                ' for data entry; any rows mean the Id is taken, so a message is shown and the
                ' screen is reset.
                If Resultados Is Nothing OrElse Resultados.Rows.Count = 0 Then
                    FormularioAcción = FormularioAcciónEnum.Editar
                    CargarElementos()
                    ChangeNotificación(Constantes.NotificaciónListo)
                    Me.Cursor = Cursors.Default
                    btnCancelar.Focus()
                Else
                    ShowRegistroYaExiste(objRegistro.Campos.Id, Me, True, 0)
                    FormularioAcción = FormularioAcciónEnum.Desbloquear
                    CargarElementos()
                    FormularioAcción = FormularioAcciónEnum.Bloquear
                    CargarElementos()
                    ChangeNotificación(Constantes.NotificaciónListo)
                    Me.Cursor = Cursors.Default
                    btnCancelar.Focus()
                End If
            Case DatabaseAcciónEnum.Editar
                If txtId.Text.Length > 0 Then
                    ' With text typed in txtId, no rows means the customer is not found: a message
                    ' is shown, the screen is reset and focus returns to txtId so another Id can
                    ' be typed.
                    If Resultados Is Nothing OrElse Resultados.Rows.Count = 0 Then
                        ShowRegistroNoExiste(objRegistro.Campos.Id, Me, True, 0)
                        FormularioAcción = FormularioAcciónEnum.Desbloquear
                        CargarElementos()
                        FormularioAcción = FormularioAcciónEnum.Bloquear
                        CargarElementos()
                        ChangeNotificación(Constantes.NotificaciónListo)
                        Me.Cursor = Cursors.Default
                        txtId.Focus()
                        Return
                    Else
                        ' A single row whose Id equals the typed text (late-bound comparison) is
                        ' taken as an exact match: it becomes the selected record and the
                        ' selection handler is called directly instead of showing a list.
                        If Resultados IsNot Nothing AndAlso Resultados.Rows.Count = 1 AndAlso Resultados(0).Item(objRegistro.Campos.Id) = txtId.Text Then
                            txtId.RegistroSeleccionado = Resultados(0)
                            txtId_SearchChangeSelection(txtId, txtId.RegistroSeleccionado)
                            Return
                        Else
                            ' Several rows, or one that does not match, go to the pick list with
                            ' the Id and Nombre columns at widths 100 and 300.
                            txtId.LlenarListaRegistros(
                            Resultados,
                            New String() {objRegistro.Campos.Id, objRegistro.Campos.Nombre},
                            New Integer() {100, 300})
                        End If
                    End If
                Else
                    ' With txtId empty, whatever the search returned is offered in the pick list.
                    txtId.LlenarListaRegistros(
                        Resultados,
                        New String() {objRegistro.Campos.Id, objRegistro.Campos.Nombre},
                        New Integer() {100, 300})
                End If
            ' Same flow as Editar, but the pick list shows the Ubicación column instead of Nombre.
            Case DatabaseAcciónEnum.Ver
                If txtId.Text.Length > 0 Then
                    If Resultados Is Nothing OrElse Resultados.Rows.Count = 0 Then
                        ShowRegistroNoExiste(objRegistro.Campos.Id, Me, True, 0)

                        FormularioAcción = FormularioAcciónEnum.Desbloquear
                        CargarElementos()
                        FormularioAcción = FormularioAcciónEnum.Bloquear
                        CargarElementos()
                        ChangeNotificación(Constantes.NotificaciónListo)

                        Me.Cursor = Cursors.Default
                        txtId.Focus()
                        Return
                    Else
                        If Resultados IsNot Nothing AndAlso Resultados.Rows.Count = 1 AndAlso Resultados(0).Item(objRegistro.Campos.Id) = txtId.Text Then
                            txtId.RegistroSeleccionado = Resultados(0)
                            txtId_SearchChangeSelection(txtId, txtId.RegistroSeleccionado)
                            Return
                        Else
                            txtId.LlenarListaRegistros(
                            Resultados,
                            New String() {objRegistro.Campos.Id, objRegistro.Campos.Ubicación},
                            New Integer() {100, 300})
                        End If
                    End If
                Else
                    ' With txtId empty, a null result leaves the box untouched.
                    If Resultados Is Nothing Then
                        Return
                    End If
                    txtId.LlenarListaRegistros(
                        Resultados,
                        New String() {objRegistro.Campos.Id, objRegistro.Campos.Ubicación},
                        New Integer() {100, 300})
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Resolves the business-line search box: an exact single-row match on Id is selected and its
    ''' change handler called; otherwise rows fill the list. The column names come from
    ''' objRegistro.Campos.
    ''' </summary>
    Private Sub GetGiroCliente(Resultados As Object)
        If txtNombreGiro.Text.Length > 0 Then
            If Resultados IsNot Nothing AndAlso Resultados.Rows.Count = 1 AndAlso Resultados(0).Item(objRegistro.Campos.Id) = txtNombreGiro.Text Then
                txtNombreGiro.RegistroSeleccionado = Resultados(0)
                txtNombreGiro_SearchChangeSelection(txtNombreGiro, txtNombreGiro.RegistroSeleccionado)
                Return
            Else
                txtNombreGiro.LlenarListaRegistros(
                Resultados,
                New String() {objRegistro.Campos.Id, objRegistro.Campos.Nombre},
                New Integer() {100, 300})
            End If
        Else
            ' With the box empty, a null result leaves it untouched; any other result fills the
            ' list.
            If Resultados Is Nothing Then
                Return
            Else
                txtNombreGiro.LlenarListaRegistros(
                    Resultados,
                    New String() {objRegistro.Campos.Id, objRegistro.Campos.Nombre},
                    New Integer() {100, 300})
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same exact-match-or-list flow for the customer-type search box, with the same columns and
    ''' widths.
    ''' </summary>
    Private Sub GetTipoCliente(Resultados As Object)
        If txtTipoCliente.Text.Length > 0 Then
            If Resultados IsNot Nothing AndAlso Resultados.Rows.Count = 1 AndAlso Resultados(0).Item(objRegistro.Campos.Id) = txtTipoCliente.Text Then
                txtTipoCliente.RegistroSeleccionado = Resultados(0)
                txtTipoCliente_SearchChangeSelection(txtTipoCliente, txtTipoCliente.RegistroSeleccionado)
                Return
            Else
                txtTipoCliente.LlenarListaRegistros(
                Resultados,
                New String() {objRegistro.Campos.Id, objRegistro.Campos.Nombre},
                New Integer() {100, 300})
            End If
        Else
            If Resultados Is Nothing Then
                Return
            Else
                txtTipoCliente.LlenarListaRegistros(
                    Resultados,
                    New String() {objRegistro.Campos.Id, objRegistro.Campos.Nombre},
                    New Integer() {100, 300})
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same exact-match-or-list flow for the SAT fiscal-regime search box, with the same columns
    ''' and widths.
    ''' </summary>
    Private Sub GetRégimenFiscalSAT(Resultados As Object)
        If txtRégimenFiscalSAT.Text.Length > 0 Then
            If Resultados IsNot Nothing AndAlso Resultados.Rows.Count = 1 AndAlso Resultados(0).Item(objRegistro.Campos.Id) = txtRégimenFiscalSAT.Text Then
                txtRégimenFiscalSAT.RegistroSeleccionado = Resultados(0)
                txtRégimenFiscalSAT_SearchChangeSelection(txtRégimenFiscalSAT, txtRégimenFiscalSAT.RegistroSeleccionado)
                Return
            Else
                txtRégimenFiscalSAT.LlenarListaRegistros(
                Resultados,
                New String() {objRegistro.Campos.Id, objRegistro.Campos.Nombre},
                New Integer() {100, 300})
            End If
        Else
            If Resultados Is Nothing Then
                Return
            Else
                txtRégimenFiscalSAT.LlenarListaRegistros(
                    Resultados,
                    New String() {objRegistro.Campos.Id, objRegistro.Campos.Nombre},
                    New Integer() {100, 300})
            End If
        End If

    End Sub

#End Region

#End Region

#Region "Eventos"

#Region "BackgroundWorker"

    ''' <summary>
    ''' Runs when the background worker completes; e.Result carries the Argumentos with the
    ''' operation, its success flag, its result and any exception.
    ''' </summary>
    Private Sub BackGroundWorkerComplete(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumentos = CType(e.Result, Argumentos)

        If Argumentos.OperaciónCorrecta Then
            ' After a successful operation the form has no unsaved changes; progress is hidden and
            ' controls unlocked before the operation-specific handler runs.
            Modificado = False

            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case Argumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    CargandoInformación(Argumentos.Resultado)
                    ' Returning here skips the closing check at the end, so the form stays open
                    ' after a successful initial load.
                    Return
                ' A finished notifications load needs no further action.
                Case OperacionesEnum.CargandoNotificaciones
                Case OperacionesEnum.GrabandoInformación
                    ' When a Documentos owner opened the form to add or view, the saved customer
                    ' in objRegistro is handed to that owner and the form closes; Bloquear is set
                    ' first, before the close.
                    If Me.Owner IsNot Nothing AndAlso TypeOf Me.Owner Is Formularios.PuntoDeVenta.Documentos AndAlso (DatabaseAcción = DatabaseAcciónEnum.Agregar OrElse DatabaseAcción = DatabaseAcciónEnum.Ver) Then
                        CType(Me.Owner, Formularios.PuntoDeVenta.Documentos).AsignarCliente(objRegistro)
                        ChangeNotificación(Constantes.NotificaciónListo)
                        Me.Cursor = Cursors.Default
                        FormularioAcción = FormularioAcciónEnum.Bloquear
                        Me.Close()
                        Return
                    Else
                        ' Otherwise the screen is reset and left open with focus on the name box
                        ' for further work.
                        FormularioAcción = FormularioAcciónEnum.Desbloquear
                        CargarElementos()
                        FormularioAcción = FormularioAcciónEnum.Bloquear
                        CargarElementos()
                        ChangeNotificación(Constantes.NotificaciónListo)
                        Me.Cursor = Cursors.Default
                        txtNombres.Focus()
                    End If
                ' After a delete the screen is reset the same way as after a save that keeps the
                ' form open.
                Case OperacionesEnum.EliminandoInformación
                    FormularioAcción = FormularioAcciónEnum.Desbloquear
                    CargarElementos()
                    FormularioAcción = FormularioAcciónEnum.Bloquear
                    CargarElementos()
                    ChangeNotificación(Constantes.NotificaciónListo)
                    Me.Cursor = Cursors.Default
                    txtNombres.Focus()
                Case OperacionesEnum.GetSiguienteFolio
                    GetSiguienteFolio(Argumentos.Resultado)
                Case OperacionesEnum.GetRegistro
                    GetRegistro(Argumentos.Resultado)
                Case OperacionesEnum.GetGiroCliente
                    GetGiroCliente(Argumentos.Resultado)
                Case OperacionesEnum.GetTipoCliente
                    GetTipoCliente(Argumentos.Resultado)
                Case OperacionesEnum.GetRégimenFiscalSAT
                    GetRégimenFiscalSAT(Argumentos.Resultado)
            End Select
        ElseIf Argumentos.HasExcepción Then
            ' Database errors are shown to the user and logged. Any other failure restores
            ' the screen and is shown to the user too.
            If TypeOf Argumentos.Excepción Is MySqlException Then
                ChangeNotificación(Constantes.NotificaciónListo)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                ShowErrorMessage(CType(Argumentos.Excepción, MySqlException), Me,
                    MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1,
                    False, LoggerLevels.LogToFileName, True, Nothing, 0)
            Else
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                ChangeNotificación(Constantes.NotificaciónListo)
                Me.Cursor = Cursors.Default
                ShowErrorMessage(Argumentos.Excepción, Me, MensajeErrorInesperado)
            End If
        End If

        ' Reached after a CargandoInformación only when it did not succeed, because success
        ' returns earlier. The action is cleared to Nada and the form closes, since it cannot run
        ' without its initial data.
        If Argumentos.Operación = OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Nada
            Me.Close()
        End If

    End Sub

#End Region


#End Region

End Class
End Namespace
