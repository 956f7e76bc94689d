' Handles the end of each background database task for a catalog form whose key field is
' txtCveCuenta and whose second lookup field is txtBancoSAT. The finished task's Argumentos object
' carries the operation, a success flag and a result or exception. On success the form is unlocked
' and then reconfigured for that operation, and lookup results are read according to the current
' DatabaseAcción. On failure the UI is restored and the error is shown. Each state change sets
' FormularioAcción first and then calls ConfigurarFormulario, so the order of each pair matters.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Bancos
Partial Public Class Cuentas
    Inherits CatalogForm

    ''' <summary>
    ''' o.Result must hold the Argumentos built by the background task. Every branch below reads its
    ''' Operación, OperaciónCorrecta, Resultado or Excepción.
    ''' </summary>
    Private Sub Cuentas_ToolBarItemActionChange(ByVal sender As Object, ByVal o As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Assigning the Object result straight to Argumentos, and calling Resultado.Count and
        ' Resultado(0).Código later, compiles only with Option Strict Off. A Result of another
        ' type fails at run time here.
        Dim oArgumentos As BackgroundWorker.Argumentos = o.Result
        If oArgumentos.OperaciónCorrecta = True Then
            ' Every successful task clears the unsaved-changes flag and releases the progress
            ' display and controls before the branch for that operation runs.
            Me.Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case oArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' If a database action is pending, the form resets with Inicializar and then
                    ' shows the loaded data in Consultar mode. With no action pending, only the
                    ' key field is disabled.
                    If Me.DatabaseAcción <> DatabaseAcciónEnum.Nada Then
                        Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                        ConfigurarFormulario()
                        MostrarInformación()
                        Me.FormularioAcción = FormularioAcciónEnum.Consultar
                        ConfigurarFormulario()
                    Else
                        txtCveCuenta.Enabled = False
                    End If
                    ChangeNotificación(Notificaciones.CargaFinalizada)
                    Me.Cursor = Cursors.Default
                    ' Focus goes to the key field only if it is still enabled, so after the Nada
                    ' case nothing is focused.
                    If txtCveCuenta.Enabled Then
                        txtCveCuenta.Focus()
                    End If
                    Exit Sub
                Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                    ConfigurarFormulario()
                    Me.FormularioAcción = FormularioAcciónEnum.Consultar
                    ConfigurarFormulario()
                    ChangeNotificación(Notificaciones.CargaFinalizada)
                    Me.Cursor = Cursors.Default
                    txtCveCuenta.Focus()
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                    ConfigurarFormulario()
                    Me.FormularioAcción = FormularioAcciónEnum.Consultar
                    ConfigurarFormulario()
                    ChangeNotificación(Notificaciones.CargaFinalizada)
                    Me.Cursor = Cursors.Default
                    txtCveCuenta.Focus()
                ' Fills the key field with the next number the task returned. That number is used
                ' as returned, without padding.
                Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    If oArgumentos.Resultado.ToString().Length > 0 Then
                        txtCveCuenta.Text = oArgumentos.Resultado.ToString()
                    Else
                        ' An empty result starts the numbering at one, zero-padded to the field's
                        ' MaxLength. For example, MaxLength 4 gives "000" & "1" = "0001". A
                        ' MaxLength of 0 would ask New String for -1 characters and throw.
                        txtCveCuenta.Text = New String("0"c, txtCveCuenta.MaxLength - 1) & "1"
                    End If
                    txtCveCuenta.Focus()
                    ' The new key goes straight to Editar mode, and focus ends on txtBancoSAT, the
                    ' first field to fill in.
                    Me.FormularioAcción = FormularioAcciónEnum.Editar
                    ConfigurarFormulario()
                    ChangeNotificación(Notificaciones.CargaFinalizada)
                    Me.Cursor = Cursors.Default
                    txtBancoSAT.Focus()
                ' The same key lookup is read differently depending on the pending database
                ' action.
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    Select Case Me.DatabaseAcción
                        Case DatabaseAcciónEnum.Agregar
                            ' When adding, an empty result means the key is free, so editing
                            ' starts. Any match shows the already-exists message and resets the
                            ' form to Consultar.
                            If oArgumentos.Resultado Is Nothing OrElse oArgumentos.Resultado.Count = 0 Then
                                Me.FormularioAcción = FormularioAcciónEnum.Editar
                                ConfigurarFormulario()
                                ChangeNotificación(Notificaciones.CargaFinalizada)
                                Me.Cursor = Cursors.Default
                                txtBancoSAT.Focus()
                            Else
                                ShowRegistroYaExiste("Clave", Me, True, 0)
                                Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                ConfigurarFormulario()
                                Me.FormularioAcción = FormularioAcciónEnum.Consultar
                                ConfigurarFormulario()
                                ChangeNotificación(Notificaciones.CargaFinalizada)
                                Me.Cursor = Cursors.Default
                                txtBancoSAT.Focus()
                            End If
                        Case DatabaseAcciónEnum.Modificar
                            ' With a key typed, there are three outcomes. No rows shows not-exists
                            ' and resets. Exactly one row whose Código equals the text is selected
                            ' directly, through the same handler a manual pick would raise.
                            ' Anything else opens the search list.
                            If txtCveCuenta.Text.Length > 0 Then
                                If oArgumentos.Resultado Is Nothing OrElse oArgumentos.Resultado.Count = 0 Then
                                    ShowRegistroNoExiste("Clave", Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                    ConfigurarFormulario()
                                    Me.FormularioAcción = FormularioAcciónEnum.Consultar
                                    ConfigurarFormulario()
                                    ChangeNotificación(Notificaciones.CargaFinalizada)
                                    Me.Cursor = Cursors.Default
                                    txtCveCuenta.Focus()
                                ElseIf oArgumentos.Resultado IsNot Nothing AndAlso oArgumentos.Resultado.Count = 1 AndAlso oArgumentos.Resultado(0).Código = txtCveCuenta.Text Then
                                    txtCveCuenta.RegistroSeleccionado = oArgumentos.Resultado(0)
                                    txtCveCuenta_ToolBarItemActionChange(txtCveCuenta, txtCveCuenta.RegistroSeleccionado)
                                Else
                                    'Seleccionar registro, si no existe buscar
                                    txtCveCuenta.Buscar(oArgumentos.Resultado, New String() {"Clave", "Descripción"}, New Int32() {100, 300})
                                End If
                            Else
                                ' With an empty key, the whole result goes to the search list,
                                ' shown with a 100-wide Clave column and a 300-wide Descripción
                                ' column.
                                txtCveCuenta.Buscar(oArgumentos.Resultado, New String() {"Clave", "Descripción"}, New Int32() {100, 300})
                            End If
                        ' Deleting follows the same rules as modifying, so a record is selected
                        ' the same way before it is removed.
                        Case DatabaseAcciónEnum.Eliminar
                            If txtCveCuenta.Text.Length > 0 Then
                                If oArgumentos.Resultado Is Nothing OrElse oArgumentos.Resultado.Count = 0 Then
                                    ShowRegistroNoExiste("Clave", Me, True, 0)
                                    Me.FormularioAcción = FormularioAcciónEnum.Inicializar
                                    ConfigurarFormulario()
                                    Me.FormularioAcción = FormularioAcciónEnum.Consultar
                                    ConfigurarFormulario()
                                    ChangeNotificación(Notificaciones.CargaFinalizada)
                                    Me.Cursor = Cursors.Default
                                    txtCveCuenta.Focus()
                                ElseIf oArgumentos.Resultado IsNot Nothing AndAlso oArgumentos.Resultado.Count = 1 AndAlso oArgumentos.Resultado(0).Código = txtCveCuenta.Text Then
                                    txtCveCuenta.RegistroSeleccionado = oArgumentos.Resultado(0)
                                    txtCveCuenta_ToolBarItemActionChange(txtCveCuenta, txtCveCuenta.RegistroSeleccionado)
                                Else
                                    'Seleccionar registro, si no existe buscar
                                    txtCveCuenta.Buscar(oArgumentos.Resultado, New String() {"Clave", "Descripción"}, New Int32() {100, 300})
                                End If
                            Else
                                ' An empty key with no result leaves silently. No list opens and
                                ' the form stays as it is.
                                If oArgumentos.Resultado Is Nothing Then Exit Sub
                                txtCveCuenta.Buscar(oArgumentos.Resultado, New String() {"Clave", "Descripción"}, New Int32() {100, 300})
                            End If
                    End Select
                ' The second lookup shows no not-exists message. Any result that is not a single
                ' exact match opens the search list so the user can pick.
                Case BackgroundWorker.OperacionesEnum.GetBancoSAT
                    If txtBancoSAT.Text.Length > 0 Then
                        ' The negated test sends everything except a single exact code match to
                        ' the search list.
                        If Not (oArgumentos.Resultado IsNot Nothing AndAlso oArgumentos.Resultado.Count = 1 AndAlso oArgumentos.Resultado(0).Código = txtBancoSAT.Text) Then
                            'Seleccionar registro, si no existe buscar
                            txtBancoSAT.Buscar(oArgumentos.Resultado, New String() {"Clave", "Descripción"}, New Int32() {100, 300})
                        Else
                            txtBancoSAT.RegistroSeleccionado = oArgumentos.Resultado(0)
                            txtBancoSAT_ToolBarItemActionChange(txtBancoSAT, txtBancoSAT.RegistroSeleccionado)
                        End If
                    Else
                        ' As with the key field, an empty entry with no result does nothing.
                        If oArgumentos.Resultado Is Nothing Then Exit Sub
                        txtBancoSAT.Buscar(oArgumentos.Resultado, New String() {"Clave", "Descripción"}, New Int32() {100, 300})
                    End If
            End Select
        Else
            ' A failed task with no exception skips this block, so the progress display, the
            ' locked controls and the cursor are left as they were.
            If oArgumentos.HasExcepción Then
                ' Every error restores the controls and the cursor and is reported to the user.
                If TypeOf oArgumentos.Excepción Is MySqlException Then
                    ChangeNotificación(Notificaciones.CargaFinalizada)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    ShowErrorMessage(CType(oArgumentos.Excepción, MySqlException), Me, MensajeErrorInesperado)
                Else
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ChangeNotificación(Notificaciones.CargaFinalizada)
                    Me.Cursor = Cursors.Default
                    ShowErrorMessage(oArgumentos.Excepción, Me, MensajeErrorInesperado)
                End If
            End If
        End If
        ' Only a save that succeeded clears the database action and closes the form. A failed save
        ' keeps the form open with the user's edits. Loads leave through Exit Sub above and never
        ' reach it.
        If oArgumentos.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación AndAlso oArgumentos.OperaciónCorrecta Then
            ' DatabaseAcción is reset to Nada before Close, so anything that reads it while the
            ' form closes sees no pending action.
            Me.DatabaseAcción = DatabaseAcciónEnum.Nada
            Me.Close()
        End If
    End Sub

End Class
End Namespace
