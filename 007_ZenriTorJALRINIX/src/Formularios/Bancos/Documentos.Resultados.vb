' Handles the end of every background database operation for the bank documents form and moves the
' form to its next state. The worker hands back an Argumentos object whose Operación picks the
' branch and whose Resultado carries the rows or value read. Loading fills the document type list,
' or closes the form when nothing is authorized. Saving can print a report and send mail, then
' clears the form for the next document. Folio, record, account and category lookups either fill
' the matching controls or open a list of candidates. A failed load always ends by closing the
' form.
Imports ZenriTor.Core.Forms.Extensiones

Namespace Formularios.Bancos
Partial Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Private Sub Proceso_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Reading e.Result rethrows when the worker's DoWork ended with an unhandled exception, so
        ' failures must come back as fields of Argumentos for the branches below to run.
        Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)
        ' Every successful operation first clears the modified flag (except the account and
        ' category lookups), hides progress and unlocks the controls before its own handling.
        If argumentos.OperaciónCorrecta Then
            If argumentos.Operación <> Clases.BackgroundWorker.OperacionesEnum.GetCuenta AndAlso argumentos.Operación <> Clases.BackgroundWorker.OperacionesEnum.GetRubro Then Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' With no types in the list the user may post no movement, so the form warns
                    ' and closes instead of opening empty.
                    If lstTipos.Count = 0 Then
                        ChangeNotificación("")
                        Me.Cursor = Cursors.Default
                        Módulos.Mensajes.ShowSinMovimientosAutorizados(Me, 0)
                        DatabaseAcción = DatabaseAcciónEnum.Ninguna
                        Me.Close()
                        Return
                    End If
                    ' DisplayMember and ValueMember are set before DataSource so the combo binds
                    ' with them from the start.
                    cboTipo.DisplayMember = "Nombre"
                    cboTipo.ValueMember = "Código"
                    cboTipo.DataSource = lstTipos
                    ' The menu opens the window on its list of documents (DatabaseList): it starts by adding one.
                    If DatabaseAcción = DatabaseAcciónEnum.DatabaseList Then DatabaseAcción = DatabaseAcciónEnum.Agregar
                    ' AndAlso binds tighter than OrElse, so each action is allowed only with its
                    ' own permission. For example, Modificar without CanEdit leaves the controls
                    ' uninitialized.
                    If CanAddNew AndAlso DatabaseAcción = DatabaseAcciónEnum.Agregar OrElse (CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Modificar OrElse CanDelete AndAlso DatabaseAcción = DatabaseAcciónEnum.Eliminar) Then
                        InicializarControles()
                        FormularioAcción = FormularioAcciónEnum.Inicio
                        ActualizarControles()
                        ' Cleared again after the controls are filled, so the starting state does
                        ' not count as unsaved changes.
                        Modificado = False
                        cboTipo.Focus()
                    End If
                    ChangeNotificación("")
                    Me.Cursor = Cursors.Default
                    Return

                ' Nothing beyond the shared steps above is done for this operation.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                ' Both branches end in capture mode with focus moved past the folio. They differ
                ' only in the folio text they write.
                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    If argumentos.Resultado.ToString().Length > 0 Then
                        txtFolio.Text = argumentos.Resultado.ToString()
                        txtFolio.Focus()
                        FormularioAcción = FormularioAcciónEnum.Captura
                        ActualizarControles()
                        ChangeNotificación("")
                        Me.Cursor = Cursors.Default
                        ctrSiguienteControl.Focus()
                    Else
                        ' With no next folio, the first one: MaxLength - 1 zeros and a 1, so a
                        ' MaxLength of 10 gives 0000000001. A MaxLength of 0 makes New String
                        ' throw.
                        txtFolio.Text = New String("0"c, txtFolio.MaxLength - 1) & "1"
                        txtFolio.Focus()
                        FormularioAcción = FormularioAcciónEnum.Captura
                        ActualizarControles()
                        ChangeNotificación("")
                        Me.Cursor = Cursors.Default
                        ctrSiguienteControl.Focus()
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' The record is saved even when its invoice files could not be copied; that
                    ' failure is shown here.
                    If argumentos.Excepción IsNot Nothing Then Módulos.Mensajes.ShowErrorMessage(argumentos.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
                    Dim reporte As Integer = 0
                    ' A type whose Reporte is 1 takes the report number from the selected account.
                    ' Any other value is used directly, and 0 means no report.
                    If CallByName(cboTipo.SelectedItem, "Reporte", CallType.Get) = 1 Then
                        reporte = CType(txtCuenta.RegistroSeleccionado, Database.Módulos.Bancos.Cuentas.Registro).Reporte
                    Else
                        reporte = CInt(CallByName(cboTipo.SelectedItem, "Reporte", CallType.Get))
                    End If
                    If reporte <> 0 Then
                        ChangeNotificación(Módulos.Constantes.MensajeGenerandoReporte)
                        Dim parámetros As New Core.Database.Parámetros()
                        ' Nothing is turned into an empty string before going into the filter.
                        parámetros.Where = "bcta_suc=@Sucursal AND bdoc_tip=@Tipo AND bdoc_fol=@Folio"
                        parámetros.Valores = New Dictionary(Of String, Object) From {{"@Sucursal", If(objRegistro.Cuenta.Sucursal.Código, "")}, {"@Tipo", objRegistro.Tipo.Código}, {"@Folio", If(objRegistro.Folio, "")}}
                        parámetros.OrderBy = ""
                        Dim sentencia As String = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(parámetros)
                        Dim reporteStimulsoft As Stimulsoft.Report.StiReport = Nothing
                        Dim filtros As New Módulos.Aplicaciones.FiltrosReturn With {.Parámetros = parámetros}
                        Módulos.Reportes.IniciaReporte(Int(reporte), "", Me, sentencia, False, "", Nothing, reporteStimulsoft, filtros)
                    End If
                    ' Mail is sent whether or not a report was printed. The form is then cleared
                    ' and focus returns to the folio for the next document.
                    Módulos.Templates.EnviarCorreoElectrónico(objRegistro, Me, Nothing)
                    FormularioAcción = FormularioAcciónEnum.Limpiar
                    ActualizarControles()
                    ChangeNotificación("")
                    Me.Cursor = Cursors.Default
                    txtFolio.Focus()
                    Return

                ' After a delete, the form is cleared the same way as after a save, but without a
                ' report or mail.
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    FormularioAcción = FormularioAcciónEnum.Limpiar
                    ActualizarControles()
                    ChangeNotificación("")
                    Me.Cursor = Cursors.Default
                    txtFolio.Focus()
                    Return

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' The record is taken only when exactly one row came back and its folio still
                    ' equals the typed one. A stale or ambiguous result instead clears the folio.
                    If argumentos.Resultado IsNot Nothing AndAlso CallByName(argumentos.Resultado, "Count", CallType.Get) = 1 AndAlso CallByName(argumentos.Resultado(0), "Folio", CallType.Get) = txtFolio.Text Then
                        objRegistro = CType(argumentos.Resultado(0), Database.Módulos.Bancos.Documentos.Registro)
                        ' Edition mode loads the found record into the controls and puts focus on
                        ' the first editable field.
                        FormularioAcción = FormularioAcciónEnum.Edición
                        ActualizarControles()
                        ctrPrimerControl.Focus()
                        Return
                    End If
                    txtFolio.Text = ""
                    txtFolio.Focus()
                    Return

                Case Clases.BackgroundWorker.OperacionesEnum.GetCuenta
                    ' A typed code with exactly one exact match is selected and handled like a
                    ' manual pick. Otherwise the candidates are shown in a two column list, code
                    ' 100 and name 300 wide.
                    If txtCuenta.Text.Length > 0 Then
                        If argumentos.Resultado IsNot Nothing AndAlso CallByName(argumentos.Resultado, "Count", CallType.Get) = 1 AndAlso CallByName(argumentos.Resultado(0), "Código", CallType.Get) = txtCuenta.Text Then
                            txtCuenta.RegistroSeleccionado = argumentos.Resultado(0)
                            SearchTextBox_RegistroSeleccionado(txtCuenta, txtCuenta.RegistroSeleccionado)
                        Else
                            CallByName(txtCuenta, "MostrarResultados", CallType.Method, argumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                        End If
                    ElseIf argumentos.Resultado IsNot Nothing Then
                        CallByName(txtCuenta, "MostrarResultados", CallType.Method, argumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                    End If

                ' Same rules as the account lookup, applied to the category box.
                Case Clases.BackgroundWorker.OperacionesEnum.GetRubro
                    If txtRubro.Text.Length > 0 Then
                        If argumentos.Resultado IsNot Nothing AndAlso CallByName(argumentos.Resultado, "Count", CallType.Get) = 1 AndAlso CallByName(argumentos.Resultado(0), "Código", CallType.Get) = txtRubro.Text Then
                            txtRubro.RegistroSeleccionado = argumentos.Resultado(0)
                            SearchTextBox_RegistroSeleccionado(txtRubro, txtRubro.RegistroSeleccionado)
                        Else
                            CallByName(txtRubro, "MostrarResultados", CallType.Method, argumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                        End If
                    ElseIf argumentos.Resultado IsNot Nothing Then
                        CallByName(txtRubro, "MostrarResultados", CallType.Method, argumentos.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                    End If
            End Select
        ElseIf argumentos.HasExcepción Then
            ' Every error restores the form and is shown to the user.
            If TypeOf argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación("")
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(CType(argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
            Else
                ChangeNotificación("")
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(argumentos.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
            End If
        End If
        ' Every successful load path returns earlier, so reaching here for a load means it failed
        ' or did not finish, and the form closes.
        If argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Ninguna
            Me.Close()
        End If
    End Sub

End Class
End Namespace
