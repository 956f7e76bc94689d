Imports ZenriTor.Core.Database
Imports ZenriTor.Core.DataValidation
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos

Namespace Formularios.Bancos
    Partial Public Class Cuentas
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Eventos Generales"
        ''' <summary>
        ''' Runs for an editable control; sender is read late-bound, so it must expose ReadOnly. A
        ''' blank code outside Insert mode, or a blank bank field, opens a search dialog instead of
        ''' a query. Any other case locks the form and hands a lookup to the background worker. When
        ''' a search dialog returns Nothing, the method ends without starting any work.
        ''' </summary>
        Private Sub ToolBarItemActionChange_Handler(ByVal sender As Object, ByVal e As System.EventArgs)
            If Not sender.ReadOnly Then
                ' This test does not look at sender, so any editable control that raises this
                ' while the trimmed code is blank, outside Insert mode, opens the account search
                ' first.
                If DatabaseAcción <> Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Insert AndAlso txtCódigo.Text.Trim.Length = 0 Then
                    objRegistro = BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.BANCTA, Core.Database.Enumeraciones.ModificadoresSqlEnum.Like, "Cuentas bancarias", 0, Datos.CadenaVacia, False)
                    If objRegistro IsNot Nothing Then
                        txtCódigo.RegistroSeleccionado = objRegistro
                        CodigoTextBoxX_Handler(txtCódigo, txtCódigo.RegistroSeleccionado)
                        Exit Sub
                    End If
                ElseIf sender Is cbxBanco AndAlso cbxBanco.Text.Trim.Length = 0 Then
                    ' This local objRegistro shadows the form's record, so choosing a bank never
                    ' replaces the account being edited.
                    Dim objRegistro As Object = BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.SATBAN, Core.Database.Enumeraciones.ModificadoresSqlEnum.Like, "Bancos", 0, Datos.CadenaVacia, False)
                    If objRegistro IsNot Nothing Then
                        CodigoTextBoxX_Handler(cbxBanco, objRegistro)
                        cbxBanco.RegistroSeleccionado = objRegistro
                        ' Runs only after RegistroSeleccionado is set, because the save test in
                        ' that handler needs a selected bank with a non-empty code. The call also
                        ' marks the form as modified.
                        txtSetValuesChangeProperty_Handler(sender, EventArgs.Empty)
                        Exit Sub
                    End If
                Else
                    ' The form is locked and shows progress before the query. Refresh makes the
                    ' locked state and the message paint before the work is queued.
                    BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(MensajeBuscandoInformación)
                    Me.Refresh()

                    Dim fwArguments As BackgroundWorker.Argumentos = Nothing

                    ' Select Case True takes the first case whose condition holds. Only txtCódigo
                    ' and cbxBanco choose an operation.
                    Select Case True
                        Case sender Is txtCódigo
                            ' Length is untrimmed here, unlike the check above. So in Insert mode
                            ' a code of only spaces asks GetRegistro for a match instead of the
                            ' next folio.
                            If DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Insert AndAlso txtCódigo.Text.Length = 0 Then
                                fwArguments = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                            Else
                                fwArguments = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}
                            End If
                        Case sender Is cbxBanco
                            fwArguments = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetBancoSAT}
                    End Select

                    ' Other senders leave no operation and start nothing. A busy worker drops the
                    ' request, because RunWorkerAsync throws while IsBusy is true.
                    If fwArguments IsNot Nothing Then
                        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(fwArguments)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Shows the used and maximum character counts for the focused text box. For example, 3
        ''' characters with a MaxLength of 50 gives "3 / 50", with tabs around the slash.
        ''' FormatNumber with 0 decimals adds the culture's group separator to large counts.
        ''' RecalcLayout runs only when the visibility actually changes.
        ''' </summary>
        Private Sub ToolBarItmemAnyTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " " & ControlChars.Tab & "/" & ControlChars.Tab & " " & FormatNumber(sender.MaxLength, 0)
                If Not ctrStatusBarCaracteresDisponibles.Visible Then
                    ctrStatusBarCaracteresDisponibles.Visible = True
                    Me.ctrStatusBar.RecalcLayout()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Hides the counter shown on focus, and recalculates the layout only if it was visible.
        ''' </summary>
        Private Sub ToolBarItemAnyTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
            If ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = False
                Me.ctrStatusBar.RecalcLayout()
            End If
        End Sub
#End Region

#Region "Eventos Específicos"

        ''' <summary>
        ''' Every edit of a writable field passes here. It marks the form modified, refreshes the
        ''' counter and recomputes whether saving is allowed.
        ''' </summary>
        Private Sub txtSetValuesChangeProperty_Handler(ByVal sender As Object, ByVal e As System.EventArgs)
            If Not sender.ReadOnly Then
                Modificado = True

                If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                    ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " " & ControlChars.Tab & "/" & ControlChars.Tab & " " & FormatNumber(sender.MaxLength, 0)
                End If

                ' The postal code's custom button is enabled only for a value above 0.
                nmrCódigoPostal.ButtonCustom.Enabled = nmrCódigoPostal.Value > 0

                ' When automatic lookup is on, changing the postal code clears the neighbourhood,
                ' so no neighbourhood from the previous code remains.
                If sender Is nmrCódigoPostal AndAlso EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente Then txtColonia.Text = Datos.CadenaVacia

                ChangeNotificación(NotificaciónInformaciónModificada)

                ' Each line ANDs onto the previous result. Saving therefore needs edit rights,
                ' Modify mode, a selected bank with a non-empty code, a non-blank name and two
                ' valid phones. The Nothing test comes first, so Código is never read from a
                ' missing bank.
                CanSave = CanEdit AndAlso FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Modify
                CanSave = CanSave AndAlso Not cbxBanco.RegistroSeleccionado Is Nothing AndAlso cbxBanco.RegistroSeleccionado.Código <> Datos.CadenaVacia
                CanSave = CanSave AndAlso txtNombre.Text.Trim.Length > 0
                CanSave = CanSave AndAlso txtTeléfono1.IsValid AndAlso txtTeléfono2.IsValid

                btnGrabar.Enabled = CanSave
            End If
        End Sub

        ''' <summary>
        ''' Acts only when sender is not Checked. Save copies the fields into objRegistro and starts
        ''' the worker. Cancel sets DialogResult, which closes the form when it is shown modally.
        ''' </summary>
        Private Sub CancelarCuentaAction_Handled(ByVal sender As Object, ByVal e As System.EventArgs)
            If Not sender.Checked Then
                Select Case True
                    Case sender Is btnGrabar
                        ' Bloqueamos los controles
                        BloquearControles(True)
                        ChangeProgresoControl(True, True)

                        ' Informamos el estado actual
                        ChangeNotificación(MensajeGrabandoInformación)

                        ' Forzamos el repintado de la interfaz gráfica de usuario
                        Me.Refresh()

                        ' A new record is built only when none is loaded, using the trimmed code
                        ' and the working branch. A loaded record keeps its own Código and
                        ' Sucursal, and only the fields below are overwritten.
                        If objRegistro Is Nothing Then
                            objRegistro = New Database.Módulos.Bancos.Cuentas.Registro
                            objRegistro.Código = txtCódigo.Text.Trim
                            objRegistro.Sucursal = EstructuraGlobal.SucursalDeTrabajo
                        End If
                        With objRegistro
                            ' The bank is the record chosen in cbxBanco, not its typed text.
                            .Banco = cbxBanco.RegistroSeleccionado
                            .Nombre = txtNombre.Text

                            .Domicilio.Calle = txtCalle.Text
                            .Domicilio.NúmeroExterior = txtNúmeroExterior.Text
                            .Domicilio.NúmeroInterior = txtNúmeroInterior.Text
                            .Domicilio.Colonia = txtColonia.Text
                            .Domicilio.CódigoPostal = Strings.Format(nmrCódigoPostal.Value, CodigoPostalFormat)
                            .Domicilio.Ciudad = txtCiudad.Text
                            .Domicilio.Municipio = txtMunicipio.Text
                            .Domicilio.Estado = txtEstado.Text
                            .Domicilio.País = txtPaís.Text

                            .Teléfono1 = txtTeléfono1.Text
                            .Teléfono2 = txtTeléfono2.Text

                            .Folio = nmrImprimir.Text

                            .Reporte = optIncluirReportePOS.Value
                        End With

                        ' Asignamos los argumentos al BackgroundWorker
                        Dim fwArguments As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}

                        ' Iniciamos el proceso
                        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(fwArguments)

                    Case sender Is btnCancelar
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End Select
            End If
        End Sub
#End Region

#Region "Eventos Background"
        ''' <summary>
        ''' Runs on the worker thread and branches on Operación. Any exception is caught and stored
        ''' in the arguments, so e.Result is always set. OperaciónCorrecta, not e.Error, tells
        ''' success from failure.
        ''' </summary>
        Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
            Dim fwArguments As BackgroundWorker.Argumentos = e.Argument

            Try
                Select Case fwArguments.Operación
                    Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        ' Returns the next free code in Resultado and writes nothing.
                        fwArguments.Resultado = Database.Módulos.Bancos.Cuentas.Registro.GetSiguienteCódigo

                        ' Funciones de edición de registros
                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' Only Insert and Update write. Any other DatabaseAcción saves nothing yet
                        ' still reports OperaciónCorrecta as True.
                        Select Case DatabaseAcción
                            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Insert
                                objRegistro.AddRecord()
                            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Update
                                objRegistro.UpdateRecord()
                        End Select
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        ' Deletes the record loaded on the form, so objRegistro must be set before
                        ' this operation is queued.
                        objRegistro.DeleteRecord()

                        ' Funciones generales de obtención de registros
                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        ' An empty code loads the whole account collection with no filter.
                        If txtCódigo.Text.Length = 0 Then
                            fwArguments.Resultado = New Database.Módulos.Bancos.Cuentas.Colección
                            fwArguments.Resultado.SeleccionarTodos()
                        Else
                            If DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Insert Then
                                fwArguments.Resultado = New Database.Módulos.Bancos.Cuentas.Colección
                                ' In Insert mode only the code column is tested. Backslashes and
                                ' single quotes are doubled before the text goes between quotes,
                                ' so a\'b becomes a\\''b.
                                fwArguments.Resultado.SeleccionarTodos(New Parámetros With {.Where = String.Concat(Database.Reservados.CampoCódigo, Datos.IgualQue, txtCódigo.Text.Replace("\", "\\").Replace("'", "''"), Operadores.ComillasSimples)})
                            Else
                                fwArguments.Resultado = New Database.Módulos.Bancos.Cuentas.Colección

                                ' Outside Insert mode the same escaped text is tested against both
                                ' the code column and NombreColumnas.Nombre, ordered by name.
                                ' Several rows can therefore come back.
                                fwArguments.Resultado.SeleccionarTodos(New Parámetros With {.Where = String.Concat(Database.Reservados.CampoCódigo, Datos.Igual, txtCódigo.Text.Replace("\", "\\").Replace("'", "''"), Operadores.O, NombreColumnas.Nombre, Datos.IgualQue, txtCódigo.Text.Replace("\", "\\").Replace("'", "''"), Operadores.ComillasSimples), .OrderBy = NombreColumnas.Nombre})
                            End If
                        End If

                    Case BackgroundWorker.OperacionesEnum.GetBancoSAT
                        fwArguments.Resultado = New Database.Módulos.Sat.Banco.Colección
                        ' Looks up SAT banks the same way. The escaped bank text is tested against
                        ' both the bank code and the bank name columns, ordered by name.
                        fwArguments.Resultado.SeleccionarTodos(New Parámetros With {.Where = String.Concat(Database.Módulos.Sat.Banco.NombreColumnas.Código, Datos.Igual, cbxBanco.Text.Replace("\", "\\").Replace("'", "''"), Operadores.O, Database.Módulos.Sat.Banco.NombreColumnas.Nombre, Datos.IgualQue, cbxBanco.Text.Replace("\", "\\").Replace("'", "''"), Operadores.ComillasSimples), .OrderBy = Database.Módulos.Sat.Banco.NombreColumnas.Nombre})
                End Select

                ' Reached only when the selected operation did not throw.
                fwArguments.OperaciónCorrecta = True
                e.Result = fwArguments
            Catch ex As Exception
                ' The exception is stored on the arguments rather than rethrown, so whoever reads
                ' e.Result must check HasExcepción or OperaciónCorrecta.
                fwArguments.Excepción = ex
                fwArguments.HasExcepción = True

                fwArguments.OperaciónCorrecta = False
                e.Result = fwArguments
            End Try
        End Sub
#End Region

    End Class
End Namespace
