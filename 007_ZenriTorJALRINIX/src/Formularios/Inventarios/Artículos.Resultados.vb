Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.Generales.Impuestos

Namespace Formularios.Inventarios
    Partial Public Class Artículos
        Inherits CatalogForm

        Dim ecs As DataTable

        ''' <summary>
        ''' Runs when a background operation ends. e.Result must hold a BackgroundWorker.Argumentos,
        ''' or the CType throws InvalidCastException. On success it applies the result of
        ''' arg.Operación. On failure it restores the UI.
        ''' </summary>
        Private Sub __nabfbd10daf8965c8860b3582(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            Dim arg = CType(e.Result, BackgroundWorker.Argumentos)

            If arg.OperaciónCorrecta Then
                ' Cleared only on success. A failed operation leaves the Modificado flag as it
                ' was.
                Modificado = False

                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Select Case arg.Operación
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación
                        ' DisplayMember and ValueMember are set before DataSource, so the list is
                        ' filled once, with the final columns.
                        __naa8197a4710854eee08667d9.DisplayMember = Ag.kwd
                        __naa8197a4710854eee08667d9.ValueMember = Ag.htv
                        __naa8197a4710854eee08667d9.DataSource = __n2bfa6925fac698945f41f412

                        ' The same items are copied into a separate collection for the second
                        ' list. Two controls bound to the same list object on one form would share
                        ' a binding position and change selection together.
                        For Each reg In __n2bfa6925fac698945f41f412
                            __nb6939136f2578ab7d1a9d082.Add(reg)
                        Next

                        __n31c1d5a7eead41686f680dc9.DisplayMember = Ag.kwd
                        __n31c1d5a7eead41686f680dc9.ValueMember = Ag.htv
                        __n31c1d5a7eead41686f680dc9.DataSource = __nb6939136f2578ab7d1a9d082

                        ' ecs can be Nothing. The suggestion list then stays empty and its
                        ' AutoCompleteSource is left unchanged.
                        If ecs IsNot Nothing Then
                            For Each row As DataRow In ecs.Rows
                                __nfee3752ce848d561fd572a45.Items.Add(row(Ag.kiv))
                            Next

                            ' ListItems takes its suggestions from Items, so it is set after the
                            ' loop has filled them.
                            __nfee3752ce848d561fd572a45.AutoCompleteSource = AutoCompleteSource.ListItems
                        End If

                        ' Every successful operation resets the form the same way:
                        ' ActualizandoRegistro, then SeleccionandoRegistro, with ecz() called
                        ' after each. Keep that order wherever the pattern repeats.
                        If DatabaseAcción <> DatabaseAcciónEnum.[Nothing] Then
                            FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                            ecz()
                            eda()
                            FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                            ecz()
                        Else
                            __n4f8865abeddbfab37520d0c5.Enabled = False
                        End If

                        ChangeNotificación(Ag.hts)
                        Cursor = Cursors.Default

                        If __n4f8865abeddbfab37520d0c5.Enabled Then __n4f8865abeddbfab37520d0c5.Focus()
                        ' The successful load returns here, so the closing block at the end runs
                        ' only when the load did not succeed.
                        Exit Sub

                    ' Nothing is done for this operation.
                    Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones

                    Case BackgroundWorker.OperacionesEnum.GetSiguienteClave
                        ' arg.Resultado must not be Nothing, since ToString() is called on it.
                        If arg.Resultado.ToString().Length > 0 Then
                            __n4f8865abeddbfab37520d0c5.Text = arg.Resultado.ToString()
                            __n4f8865abeddbfab37520d0c5.Focus()
                            FormularioAcción = FormularioAcciónEnum.AgregandoRegistro
                            ecz()
                            ChangeNotificación(Ag.hts)
                            Cursor = Cursors.Default
                            __nc9f6b6a204f9322f702088b6.Focus()
                        Else
                            ' An empty result gets a default code of MaxLength - 1 zeros followed
                            ' by Ag.ijp. With MaxLength = 6 that is "00000" & Ag.ijp. MaxLength
                            ' must be at least 1, because New String with a count of -1 throws
                            ' ArgumentOutOfRangeException.
                            __n4f8865abeddbfab37520d0c5.Text = New String("0"c, __n4f8865abeddbfab37520d0c5.MaxLength - 1) & Ag.ijp
                            __n4f8865abeddbfab37520d0c5.Focus()
                            FormularioAcción = FormularioAcciónEnum.AgregandoRegistro
                            ecz()
                            ChangeNotificación(Ag.hts)
                            Cursor = Cursors.Default
                            __nc9f6b6a204f9322f702088b6.Focus()
                        End If

                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        Select Case DatabaseAcción
                            Case DatabaseAcciónEnum.Insertar
                                ' For an insert, no result or an Ag.hvf count of 0 means the code
                                ' is free, and the form moves to AgregandoRegistro. Any match
                                ' shows the already-exists message and resets the form.
                                If arg.Resultado Is Nothing OrElse CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 0 Then
                                    FormularioAcción = FormularioAcciónEnum.AgregandoRegistro
                                    ecz()
                                    ChangeNotificación(Ag.hts)
                                    Cursor = Cursors.Default
                                    __nc9f6b6a204f9322f702088b6.Focus()
                                Else
                                    Mensajes.ShowRegistroYaExiste(Ag.htv, Me, True, 0)
                                    FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                                    ecz()
                                    FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                                    ecz()
                                    ChangeNotificación(Ag.hts)
                                    Cursor = Cursors.Default
                                    __n4f8865abeddbfab37520d0c5.Focus()
                                End If

                            Case DatabaseAcciónEnum.Actualizar
                                If __n4f8865abeddbfab37520d0c5.Text.Length > 0 Then
                                    ' For an update, no match shows the not-found message. Exactly
                                    ' one match whose Ag.htv equals the typed text is taken
                                    ' directly. Anything else opens the picker, so the user
                                    ' chooses among partial or multiple matches.
                                    If arg.Resultado Is Nothing OrElse CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 0 Then
                                        Mensajes.ShowRegistroNoExiste(Ag.htv, Me, True, 0)
                                        FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                                        ecz()
                                        FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                                        ecz()
                                        ChangeNotificación(Ag.hts)
                                        Cursor = Cursors.Default
                                        __n4f8865abeddbfab37520d0c5.Focus()
                                    ElseIf arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = __n4f8865abeddbfab37520d0c5.Text Then
                                        __n4f8865abeddbfab37520d0c5.RegistroSeleccionado = arg.Resultado(0)
                                        Me_OnRegistroChange(__n4f8865abeddbfab37520d0c5, __n4f8865abeddbfab37520d0c5.RegistroSeleccionado)
                                    Else
                                        ' The picker shows the Ag.htv and Ag.htw columns at widths
                                        ' of 100 and 300.
                                        __n4f8865abeddbfab37520d0c5.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                                    End If
                                Else
                                    __n4f8865abeddbfab37520d0c5.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                                End If

                            Case DatabaseAcciónEnum.Eliminar
                                If __n4f8865abeddbfab37520d0c5.Text.Length > 0 Then
                                    If arg.Resultado Is Nothing OrElse CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 0 Then
                                        Mensajes.ShowRegistroNoExiste(Ag.htv, Me, True, 0)
                                        FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                                        ecz()
                                        FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                                        ecz()
                                        ChangeNotificación(Ag.hts)
                                        Cursor = Cursors.Default
                                        __n4f8865abeddbfab37520d0c5.Focus()
                                    ElseIf arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = __n4f8865abeddbfab37520d0c5.Text Then
                                        __n4f8865abeddbfab37520d0c5.RegistroSeleccionado = arg.Resultado(0)
                                        Me_OnRegistroChange(__n4f8865abeddbfab37520d0c5, __n4f8865abeddbfab37520d0c5.RegistroSeleccionado)
                                    Else
                                        __n4f8865abeddbfab37520d0c5.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                                    End If
                                ElseIf arg.Resultado IsNot Nothing Then
                                    __n4f8865abeddbfab37520d0c5.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                                End If
                        End Select

                    Case BackgroundWorker.OperacionesEnum.GetClaveAlterna
                        If __nc9f6b6a204f9322f702088b6.Text.Length > 0 Then
                            ' The alternate code, the SAT unit and the SAT product follow one
                            ' rule. An exact single match is selected without asking, and anything
                            ' else goes to the picker.
                            If arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = __nc9f6b6a204f9322f702088b6.Text Then
                                __nc9f6b6a204f9322f702088b6.RegistroSeleccionado = arg.Resultado(0)
                                Me_OnRegistroChange(__nc9f6b6a204f9322f702088b6, __nc9f6b6a204f9322f702088b6.RegistroSeleccionado)
                            Else
                                __nc9f6b6a204f9322f702088b6.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                            End If
                        ElseIf arg.Resultado IsNot Nothing Then
                            __nc9f6b6a204f9322f702088b6.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                        End If

                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' A value saved with the form is added to the suggestions, so autocomplete
                        ' offers it without a reload. Contains keeps duplicates out.
                        If Not __nfee3752ce848d561fd572a45.Items.Contains(__nfee3752ce848d561fd572a45.Text) Then
                            __nfee3752ce848d561fd572a45.Items.Add(__nfee3752ce848d561fd572a45.Text)
                        End If

                        FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                        ecz()
                        FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                        ecz()
                        ChangeNotificación(Ag.hts)
                        Cursor = Cursors.Default
                        __n4f8865abeddbfab37520d0c5.Focus()

                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        FormularioAcción = FormularioAcciónEnum.ActualizandoRegistro
                        ecz()
                        FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro
                        ecz()
                        ChangeNotificación(Ag.hts)
                        Cursor = Cursors.Default
                        __n4f8865abeddbfab37520d0c5.Focus()

                    Case BackgroundWorker.OperacionesEnum.GetUnidadSAT
                        If __n883d1905340555c7ce0468f0.Text.Length > 0 Then
                            If arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = __n883d1905340555c7ce0468f0.Text Then
                                __n883d1905340555c7ce0468f0.RegistroSeleccionado = arg.Resultado(0)
                                Me_OnRegistroChange(__n883d1905340555c7ce0468f0, __n883d1905340555c7ce0468f0.RegistroSeleccionado)
                            Else
                                __n883d1905340555c7ce0468f0.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                            End If
                        ElseIf arg.Resultado IsNot Nothing Then
                            __n883d1905340555c7ce0468f0.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                        End If

                    Case BackgroundWorker.OperacionesEnum.GetProductoSAT
                        If __nc1f4d4a5ff2f9c68ec6c91cc.Text.Length > 0 Then
                            If arg.Resultado IsNot Nothing AndAlso CallByName(arg.Resultado, Ag.hvf, CallType.Get) = 1 AndAlso CallByName(arg.Resultado(0), Ag.htv, CallType.Get) = __nc1f4d4a5ff2f9c68ec6c91cc.Text Then
                                __nc1f4d4a5ff2f9c68ec6c91cc.RegistroSeleccionado = arg.Resultado(0)
                                Me_OnRegistroChange(__nc1f4d4a5ff2f9c68ec6c91cc, __nc1f4d4a5ff2f9c68ec6c91cc.RegistroSeleccionado)
                            Else
                                __nc1f4d4a5ff2f9c68ec6c91cc.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                            End If
                        ElseIf arg.Resultado IsNot Nothing Then
                            __nc1f4d4a5ff2f9c68ec6c91cc.Seleccionar(arg.Resultado, New String() {Ag.htv, Ag.htw}, New Integer() {100, 300})
                        End If

                End Select
            ElseIf arg.HasExcepción Then
                ' A MySqlException and any other exception restore the controls and show an error
                ' message.
                If TypeOf arg.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(Ag.hts)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Cursor = Cursors.Default

                    Mensajes.ShowErrorMessage(arg.Excepción,
                                          Me,
                                          Constantes.MensajeErrorInesperado,
                                          True, MessageBoxButtons.OK,
                                          MessageBoxDefaultButton.Button1, False,
                                          Ag.het, True, Nothing, 0)
                Else
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ChangeNotificación(Ag.hts)

                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(arg.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If

            ' This is reached for a load only when it did not succeed, so a form whose initial
            ' load failed is closed. DatabaseAcción is cleared before Close() is called.
            If arg.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then
                DatabaseAcción = DatabaseAcciónEnum.[Nothing]
                Close()
            End If
        End Sub

    End Class
End Namespace
