' Shows and edits the inventory configuration parameters in a dialog, as a form built on
' CatalogForm. Loading, saving and a connection check for the count service all run on
' ctrBackgroundWorker. The Shown event starts the load, and the completion handler then moves the
' form from Inicializando to Visualizando, and on to Editando if the user may edit. objRegistro is
' shared state: it is filled by the worker, copied into the controls by AcomodarControles and
' copied back from the controls before a save. The price-includes-tax switch is not stored in the
' record but in the Windows registry.
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos


Namespace Formularios.Inventarios.Configuración
Public Class Parámetros
    Inherits CatalogForm

#Region " Campos "
    ''' <summary>
    ''' Stays Nothing until the load finishes on the worker. AcomodarControles reads it in the
    ''' Visualizando case and ctrGuardar_Click writes to it, so both need a completed load.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
#End Region


#Region " Constructor "
    Sub New()
        InitializeComponent()
        InicializaControles()
    End Sub
#End Region


#Region " Load "
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        'BEGIN: Actializar valores de la interface de usuario con valores del registro de trabajo
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Each action is denied when its constant appears in the user's action list. For example,
        ' a list that contains ParámetroEditar makes CanEdit False, and that later keeps the form
        ' out of Editando and keeps Save disabled.
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        'END: Actializar valores de la interface de usuario con valores del registro de trabajo

        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These two containers are handed to the base form's BloquearControles and
        ' DesbloquearControles calls, so the work area and button bar are locked while the worker
        ' runs.
        ControlesABloquear.Add(ctrButtonsBar)

        ' Items are added in the order GetItems returns them. Elsewhere SelectedIndex is copied
        ' straight to and from the record, so an item's position in this list is the value that
        ' gets stored.
        For Each Enumeración As Core.Funciones.Enumeraciones.ItemStruct In Core.Funciones.Enumeraciones.GetItems(GetType(Enumeraciones.TipoValidaciónEnum))
            ctrValidarExistencia.Items.Add(Enumeración.Nombre.ToUpper.Replace(Constantes.ParámetroGuiónMedio, Constantes.ParámetroEspacio))
        Next
        For Each Enumeración As Core.Funciones.Enumeraciones.ItemStruct In Core.Funciones.Enumeraciones.GetItems(GetType(Enumeraciones.RecalcularPreciosEnum))
            ctrCalcularPrecios.Items.Add(Enumeración.Nombre.ToUpper.Replace(Constantes.ParámetroGuiónMedio, Constantes.ParámetroEspacio))
        Next


        ' Inicializando clears and disables every field before any data exists. Show and Refresh
        ' then paint that empty state before the Shown handler starts the load.
        FormularioAcción = FormularioAcciónEnum.Inicializando

        AcomodarControles()

        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Locks the form and shows progress, then starts the load in the background. If the worker is
    ''' already busy the request is simply not started.
    ''' </summary>
    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        Dim objEvents As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objEvents)
    End Sub

    ''' <summary>
    ''' Enter acts like Tab through the fields. The last field of the general tab wraps back to
    ''' ctrValidarExistencia, and the UUID field jumps to the verify button. Handled is set for
    ''' every Enter, including on controls not listed here.
    ''' </summary>
    Private Sub Form_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrValidarExistencia : ProcessTabKey(True)
                Case ActiveControl Is ctrPermitirDuplicados : ProcessTabKey(True)
                Case ActiveControl Is ctrPermitirMultiselección : ProcessTabKey(True)
                Case ActiveControl Is ctrPrecioIncluyeImpuesto : ProcessTabKey(True)
                Case ActiveControl Is ctrCalcularPrecios : ProcessTabKey(True)
                Case ActiveControl Is ctrModificarCostoEnEntradas : ctrValidarExistencia.Focus()
                Case ActiveControl Is ctrConteoHost : ProcessTabKey(True)
                Case ActiveControl Is ctrConteoUUID : ctrVerificarConteo.Focus()
            End Select
        End If
    End Sub

    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker is running, so a load or save in progress cannot
        ' lose its form.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        ' With unsaved changes, any answer other than Yes cancels the close.
        If Modificado AndAlso Mensajes.ShowNotSaveMessage(Me).Resultado <> Windows.Forms.DialogResult.Yes Then e.Cancel = True
    End Sub
#End Region


#Region " Métodos "
    ''' <summary>
    ''' F2 and F3 switch tabs. Returning True consumes the key, and all other keys go to the base
    ''' handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.F2 : ctrTabControl.SelectedTab = ctrTabItemGenerales : Return True
            Case Keys.F3 : ctrTabControl.SelectedTab = ctrTabItemConteo : Return True
            Case Else : Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    ''' <summary>
    ''' Sets enablement and content for the current FormularioAcción. All three branches end with
    ''' Modificado False, so the rearranging itself never counts as a user change.
    ''' </summary>
    Private Sub AcomodarControles()
        Select Case FormularioAcción
            'Acomodar controles para la acción: Inicializando.
            Case FormularioAcciónEnum.Inicializando
                ' Only Close stays available while nothing is loaded.
                HabilitarControlesDeInformación(False, True, False, False, False, False, False)

                'BEGIN: Limpiar zona de controles
                objRegistro = Nothing

                ctrValidarExistencia.Enabled = False
                ctrPermitirDuplicados.Enabled = False
                ctrPermitirMultiselección.Enabled = False
                ctrPrecioIncluyeImpuesto.Enabled = False
                ctrCalcularPrecios.Enabled = False
                ctrModificarCostoEnEntradas.Enabled = False
                ctrConteoHost.Enabled = False
                ctrConteoUUID.Enabled = False

                ctrValidarExistencia.SelectedIndex = 0
                ctrPermitirDuplicados.Value = False
                ctrPermitirMultiselección.Value = False
                ctrCalcularPrecios.SelectedIndex = 0
                ctrModificarCostoEnEntradas.Value = False
                ctrPrecioIncluyeImpuesto.Value = False
                ctrConteoHost.Text = Constantes.NULL
                ctrConteoUUID.Text = Constantes.NULL
                'END: Limpiar zona de controles

                Modificado = False

            'Acomodar controles para la acción: Editando.
            Case FormularioAcciónEnum.Editando
                ' Save is offered only when the user may edit. Close stays on, and the other
                ' toolbar actions are off.
                HabilitarControlesDeInformación(CanEdit, True, False, False, False, False, False)

                ctrValidarExistencia.Enabled = True
                ctrPermitirDuplicados.Enabled = True
                ctrPermitirMultiselección.Enabled = True
                ctrPrecioIncluyeImpuesto.Enabled = True
                ctrCalcularPrecios.Enabled = True
                ctrModificarCostoEnEntradas.Enabled = True
                ctrConteoHost.Enabled = True
                ctrConteoUUID.Enabled = True

                ' Reuses the change handler to refresh the verify button and save state. The
                ' handler's active-control guard means this call has an effect only if
                ' ctrConteoHost holds focus at that moment.
                ctrConteoHost_Modificar(ctrConteoHost, EventArgs.Empty)

                Modificado = False

            'Acomodar controles para la acción: Visualizando.
            Case FormularioAcciónEnum.Visualizando
                HabilitarControlesDeInformación(False, True, False, False, False, False, False)

                ctrValidarExistencia.Enabled = False
                ctrPermitirDuplicados.Enabled = False
                ctrPermitirMultiselección.Enabled = False
                ctrPrecioIncluyeImpuesto.Enabled = False
                ctrCalcularPrecios.Enabled = False
                ctrModificarCostoEnEntradas.Enabled = False

                ' Enum-backed values go in as combo indexes, so the list order built in Form_Load
                ' must match the record's values.
                With objRegistro
                    ctrValidarExistencia.SelectedIndex = .ValidarExistencia
                    ctrPermitirDuplicados.Value = .PermitirDuplicados
                    ctrPermitirMultiselección.Value = .PermitirMultiselección

                    ctrCalcularPrecios.SelectedIndex = .CalcularPrecios
                    ctrModificarCostoEnEntradas.Value = .ModificarCostoEnEntradas

                    ctrConteoHost.Text = .ConteoHost
                    ctrConteoUUID.Text = .ConteoUUID
                End With

                ' This setting is read from the registry path plus ParámetroContraBarra plus the
                ' working directory, under the key named by Contabilidad.ValidarUUID.KeyText, and
                ' defaults to False when missing. The save writes the same key.
                ctrPrecioIncluyeImpuesto.Value = CBool(Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & Constantes.ParámetroContraBarra & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Contabilidad.ValidarUUID.KeyText, False))

                Modificado = False

        End Select
    End Sub

    Private Sub Tipo_Modificar() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub Form_ToolBarItemActionChange(ByVal strClave As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Save and Close are mirrored onto ctrGuardar and ctrCancelar. A hidden toolbar item is always
    ''' disabled whatever flag is passed: for example, with ctrToolItemNew hidden and blnAgregar
    ''' True, it stays disabled.
    ''' </summary>
    Private Sub HabilitarControlesDeInformación(Optional ByVal blnGuardar As Boolean = True, Optional ByVal blnCerrar As Boolean = True, Optional ByVal blnAgregar As Boolean = True, Optional ByVal blnEditar As Boolean = True, Optional ByVal blnEliminar As Boolean = True, Optional ByVal blnBuscar As Boolean = True, Optional ByVal blnImprimir As Boolean = True)
        ctrToolItemSave.Enabled = blnGuardar
        ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = blnCerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, blnAgregar)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, blnEditar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, blnEliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, blnBuscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, blnImprimir)
    End Sub

    ''' <summary>
    ''' Focuses the first field of the newly chosen tab, but only when that field is enabled. This
    ''' keeps focus off locked controls while viewing.
    ''' </summary>
    Private Sub ctrTabControl_SelectedTabChanged(sender As Object, e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged
        Select Case True
            Case e.NewTab Is ctrTabItemGenerales : If ctrValidarExistencia.Enabled Then ctrValidarExistencia.Focus()
            Case e.NewTab Is ctrTabItemConteo : If ctrConteoHost.Enabled Then ctrConteoHost.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The character counter appears only for text boxes. For example, 5 typed characters out of a
    ''' MaxLength of 40 show as 5, the separator constant, then 40. Other controls in the list leave
    ''' the status bar unchanged on focus.
    ''' </summary>
    Private Sub Caracteres_GotFocus(sender As Object, e As EventArgs) Handles ctrValidarExistencia.GotFocus, ctrPermitirDuplicados.GotFocus, ctrConteoUUID.GotFocus, ctrConteoHost.GotFocus, ctrCalcularPrecios.GotFocus, ctrModificarCostoEnEntradas.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.ParámetroCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the counter whenever any listed control loses focus, and recalculates the status bar
    ''' layout only when its visibility actually changes.
    ''' </summary>
    Private Sub Caracteres_LostFocus(sender As Object, e As EventArgs) Handles ctrValidarExistencia.LostFocus, ctrPermitirDuplicados.LostFocus, ctrConteoUUID.LostFocus, ctrConteoHost.LostFocus, ctrCalcularPrecios.LostFocus, ctrModificarCostoEnEntradas.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' One handler for every editable field. The IsActiveControl guard ignores values set by code,
    ''' such as those filled in by AcomodarControles, so only user edits mark the form as modified.
    ''' </summary>
    Private Sub ctrConteoHost_Modificar(sender As Object, e As EventArgs) Handles ctrValidarExistencia.SelectedIndexChanged, ctrPermitirDuplicados.ValueChanged, ctrPermitirMultiselección.ValueChanged, ctrPrecioIncluyeImpuesto.ValueChanged, ctrConteoUUID.TextChanged, ctrConteoHost.TextChanged, ctrCalcularPrecios.SelectedIndexChanged, ctrModificarCostoEnEntradas.ValueChanged
        If Not sender.IsActiveControl Then Exit Sub

        Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.ParámetroCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
        End If
        ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
        ' Verification needs both fields non-blank after trimming. A host of only spaces keeps the
        ' button disabled.
        ctrVerificarConteo.Enabled = ctrConteoHost.Text.Trim.Length > 0 AndAlso ctrConteoUUID.Text.Trim.Length > 0
        ' Saving becomes possible only while editing with edit rights, even though any user change
        ' sets Modificado.
        CanSave = CanEdit AndAlso FormularioAcción = FormularioAcciónEnum.Editando
        ctrGuardar.Enabled = CanSave
    End Sub

    ''' <summary>
    ''' Shared click handler for Save, Cancel and Verify. The Enabled check also covers calls that
    ''' reach it while the sender is disabled.
    ''' </summary>
    Private Sub ctrGuardar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrVerificarConteo.Click
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is ctrGuardar
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Refresh()

                ' Control values are copied into objRegistro here on the UI thread, and the
                ' worker's save then sends the record as it is.
                With objRegistro
                    .ValidarExistencia = ctrValidarExistencia.SelectedIndex
                    .PermitirDuplicados = ctrPermitirDuplicados.Value
                    .PermitirMultiselección = ctrPermitirMultiselección.Value
                    .CalcularPrecios = ctrCalcularPrecios.SelectedIndex
                    .ModificarCostoEnEntradas = ctrModificarCostoEnEntradas.Value
                    .ConteoHost = ctrConteoHost.Text
                    .ConteoUUID = ctrConteoUUID.Text
                End With
                Dim objEvents As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objEvents)

            Case sender Is ctrCancelar
                ' Setting DialogResult closes a form shown as a dialog. FormClosing still asks
                ' about unsaved changes first.
                DialogResult = Windows.Forms.DialogResult.Cancel

            Case sender Is ctrVerificarConteo
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación("Verificando conexión...")
                Refresh()

                Dim objEvents As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1}
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objEvents)

        End Select
    End Sub
#End Region


#Region " Background Worker "
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' Every outcome, including an exception, is written back into the same Argumentos object
        ' and returned as e.Result. That way RunWorkerCompleted always gets a non-null result to
        ' inspect.
        Dim objEvents As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try
            With objEvents
                Select Case .Operación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                        objRegistro = New Database.Módulos.Inventarios.Configuración.Parámetros.Registro
                        ' The load builds a fresh record each time, and FillRecord is called with
                        ' Nothing.
                        objRegistro.FillRecord(Nothing)

                    Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' The database update runs before the registry write. If UpdateRecord
                        ' throws, the registry value is not written.
                        objRegistro.UpdateRecord()
                        Core.Funciones.Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & Constantes.ParámetroContraBarra & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Contabilidad.ValidarUUID.KeyText, ctrPrecioIncluyeImpuesto.Value)

                    Case Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1
                        Dim url As String = ctrConteoHost.Text
                        ' Makes sure exactly one separator sits between the host and the service
                        ' name. A host that already ends with the separator is used as is, and any
                        ' other host gets one appended.
                        If Not url.EndsWith(Constantes.ParámetroSeparadorDeCarpetas) Then url = url & Constantes.ParámetroSeparadorDeCarpetas
                        url = url & JSON.ConteoPHPService
                        ' The post body is the fixed PostData prefix followed by the UUID typed by
                        ' the user.
                        .Resultado = JSON.SendPostRequest(New Uri(url), JSON.PeticionPHP.PostData & ctrConteoUUID.Text)
                End Select

                .OperaciónCorrecta = True
                e.Result = objEvents
            End With

        Catch ex As Exception
            With objEvents
                ' The exception is not rethrown. It travels to the UI thread inside the arguments,
                ' with OperaciónCorrecta False.
                .Excepción = ex
                .HasExcepción = True
                .OperaciónCorrecta = False
                e.Result = objEvents
            End With
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim objEvents As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        If objEvents.OperaciónCorrecta Then
            ' A verification writes nothing, so it must not clear the modified flag. Loads and
            ' saves do clear it.
            If objEvents.Operación <> Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1 Then Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case objEvents.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Always shows the loaded values first. When the caller asked for the Editar
                    ' action and the user may edit, the form then moves on to Editando.
                    FormularioAcción = FormularioAcciónEnum.Visualizando
                    AcomodarControles()

                    If CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Editar Then
                        FormularioAcción = FormularioAcciónEnum.Editando
                        AcomodarControles()
                        Modificado = False
                        ctrValidarExistencia.Focus()
                    End If

                    ChangeNotificación(Constantes.MensajeCambiosSinGuardar)

                    Cursor = Cursors.Default
                    ' Returns before the final check at the end of this method, so a successful
                    ' load never reaches the close logic.
                    Exit Sub

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Setting DialogResult closes the dialog and tells the caller the save
                    ' succeeded.
                    ' Also copies the chosen index into the global structure, so the rest of the
                    ' session sees it.
                    VariablesGlobales.EstructuraGlobal.RecalcularPrecios = ctrCalcularPrecios.SelectedIndex
                    DialogResult = Windows.Forms.DialogResult.Yes
                    Exit Sub

                Case Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1
                    ' The first success case is a first result whose data field equals
                    ' ResultContainer followed by the typed UUID. The second is a message starting
                    ' with ConnectionOK, and in that case the returned data is shown to the user.
                    If objEvents.Resultado IsNot Nothing AndAlso objEvents.Resultado(0)(JSON.PeticionPHP.ResultData).Val = JSON.PeticionPHP.ResultContainer & ctrConteoUUID.Text Then
                        ShowAviso("Verificación exitosa", "", 2, False)
                        ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)

                        Cursor = Cursors.Default
                    ElseIf objEvents.Resultado IsNot Nothing AndAlso objEvents.Resultado(0)(JSON.PeticionPHP.ResultMessage).Val.ToString.StartsWith(JSON.PeticionPHP.ConnectionOK) Then
                        ShowAviso("Verificación exitosa", CStr(objEvents.Resultado(0)(JSON.PeticionPHP.ResultData).Val), 2, True)
                        ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)

                        Cursor = Cursors.Default
                    Else
                        ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)

                        Cursor = Cursors.Default
                        Mensajes.ShowErrorMessage(New Exception(Constantes.MensajeNoSeEncontraronResultados), Me, Constantes.MensajeErrorInesperado)
                    End If

            End Select

        ElseIf objEvents.HasExcepción Then
            ' MySQL errors are shown to the user. Any other exception unlocks the form and is
            ' also shown.
            If TypeOf objEvents.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(DirectCast(objEvents.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
            Else
                ChangeNotificación(Constantes.MensajeCambiosSinGuardar)
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(objEvents.Excepción, Me, Constantes.MensajeErrorInesperado)
            End If
        End If

        ' Reached after a verification or any failure, because successful loads and saves exit
        ' earlier. Only an operation whose enum value is zero resets DatabaseAcción and closes the
        ' form.
        If objEvents.Operación = 0 Then
            DatabaseAcción = DatabaseAcciónEnum.None
            Close()
        End If
    End Sub
#End Region
End Class

End Namespace
