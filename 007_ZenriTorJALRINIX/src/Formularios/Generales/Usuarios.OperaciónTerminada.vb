' Finishes every background-worker job of the Usuarios catalog form on the UI thread, using the
' operation the worker reports to decide how the screen is restored. A successful job first clears
' the modified flag and unlocks the controls. Then, per operation, it fills the branch tree and
' group list, syncs the signed-in user after a save or password reset, proposes a next code, or
' resolves a code lookup. Failed jobs show the exception, and a failed initial load closes the
' form.
#Region "Imports"

Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

#End Region

Namespace Formularios.Generales
Partial Public Class Usuarios
    Inherits Core.Forms.Templates.CatalogForm

#Region "CatalogForm events"

    ''' <summary>
    ''' Runs when ctrBackgroundWorker completes. Whatever started the worker must have put a
    ''' Clases.BackgroundWorker.Argumentos object in e.Result, since every branch below reads the
    ''' operation and outcome from it.
    ''' </summary>
    Private Sub Formulario_FormClosing(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Resultado As Clases.BackgroundWorker.Argumentos
        Dim Sucursales As Database.Módulos.Generales.Sucursales.Registro
        Dim nodo As DevComponents.AdvTree.Node
        Dim Grupo As Database.Módulos.Generales.GruposUsuarios.Registro

        ' The cast assumes Result is never Nothing. If it were, Resultado.OperaciónCorrecta on the
        ' next line would throw.
        Resultado = CType(CType(e, System.ComponentModel.RunWorkerCompletedEventArgs).Result, Clases.BackgroundWorker.Argumentos)

        ' Only a successful job clears Modificado and unlocks the screen here. A failed job
        ' unlocks only when it carries an exception, so a failure without one leaves the controls
        ' as they are.
        If Resultado.OperaciónCorrecta Then
            Modificado = False

            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case Resultado.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Adds one checkable node per branch to TreeEmpresasDuplicar. The nodes are
                    ' only appended, not cleared first, so running this load a second time would
                    ' repeat them.
                    For Each Sucursales In Me.ListaSucursales
                        nodo = New DevComponents.AdvTree.Node(Sucursales.Nombre)
                        nodo.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.CheckBox
                        nodo.CheckBoxVisible = True
                        ' Keeps the whole branch record on the node so code reading checked nodes
                        ' can get the record directly, not just its name.
                        nodo.Tag = Sucursales
                        Me.TreeEmpresasDuplicar.Nodes.Add(nodo)
                    Next

                    ' The eTreeAction.Code argument marks this call as coming from code rather
                    ' than from a user click on TreeEmpresas.
                    HabilitarTodosNodos(TreeEmpresas, New DevComponents.AdvTree.AdvTreeCellEventArgs(DevComponents.AdvTree.eTreeAction.Code, Nothing))

                    Me.CBGrupo.Items.Clear()

                    ' A blank group record named "(Seleccionar grupo...)" always sits at index 0.
                    ' Real groups therefore start at index 1, and selecting index 0 means no group
                    ' is chosen.
                    With Me.CBGrupo.Items
                        Grupo = New Database.Módulos.Generales.GruposUsuarios.Registro
                        Grupo.Nombre = "(Seleccionar grupo...)"

                        .Add(Grupo)
                    End With

                    For Each Grupo In Me.ListaGruposUsuarios
                        Me.CBGrupo.Items.Add(Grupo)
                    Next

                    ' The combo holds record objects, so DisplayMember tells it to show their
                    ' Nombre property.
                    Me.CBGrupo.DisplayMember = "Nombre"

                    InicializaControles()

                    ' Stepping through Inicio and then Nuevo, with DesbloqueoControlesAcciones
                    ' after each, resets the action buttons before the form is put in new-record
                    ' mode. Without a database action, TBCodigo stays disabled.
                    If Me.DatabaseAcción Then
                        FormularioAcción = FormularioAcciónEnum.Inicio

                        DesbloqueoControlesAcciones()

                        LimpiaControles()

                        FormularioAcción = FormularioAcciónEnum.Nuevo

                        DesbloqueoControlesAcciones()
                    Else
                        TBCodigo.Enabled = False
                    End If

                    ChangeNotificación("Listo.")

                    Me.Cursor = System.Windows.Forms.Cursors.Default

                    If TBCodigo.Enabled Then
                        TBCodigo.Focus()
                    End If

                    ' This Exit Sub also skips the close check at the end, so a successful load
                    ' never closes the form.
                    Exit Sub
                ' Notification loads, document cancels and validations get only the common unlock
                ' done above.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' After saving the signed-in user's own record, the global working user gets
                    ' the new data. It then re-reads its group rights, and the menu header and
                    ' access list are refreshed to match.
                    If Not Me.objRegistro Is Nothing Then
                        If Me.objRegistro.Código = EstructuraGlobal.UsuarioDeTrabajo.Código Then
                            Me.objRegistro.Clonar(EstructuraGlobal.UsuarioDeTrabajo)

                            EstructuraGlobal.UsuarioDeTrabajo.UpdateFromGrupo()

                            FrameMenu.ActualizaEmpresaYUsuarioDeTrabajo()
                            FrameMenu.UpdateAccesos()
                        End If
                    End If

                    ' After a save the form goes back to Inicio and then Nuevo, so it is ready for
                    ' the next record.
                    FormularioAcción = FormularioAcciónEnum.Inicio

                    DesbloqueoControlesAcciones()

                    FormularioAcción = FormularioAcciónEnum.Nuevo

                    DesbloqueoControlesAcciones()

                    ChangeNotificación("Listo.")

                    Me.Cursor = System.Windows.Forms.Cursors.Default


                    TBCodigo.Focus()
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    FormularioAcción = FormularioAcciónEnum.Inicio

                    DesbloqueoControlesAcciones()

                    FormularioAcción = FormularioAcciónEnum.Nuevo

                    DesbloqueoControlesAcciones()

                    ChangeNotificación("Listo.")

                    Me.Cursor = System.Windows.Forms.Cursors.Default


                    TBCodigo.Focus()
                Case Clases.BackgroundWorker.OperacionesEnum.CancelandoDocumento
                Case Clases.BackgroundWorker.OperacionesEnum.ValidandoDocumento
                Case Clases.BackgroundWorker.OperacionesEnum.RestaurandoContraseña
                    ' A password reset on the signed-in user also refreshes the menu header, but
                    ' it does not call UpdateAccesos because group rights are unchanged.
                    If Not Me.objRegistro Is Nothing Then
                        If Me.objRegistro.Código = EstructuraGlobal.UsuarioDeTrabajo.Código Then
                            Me.objRegistro.Clonar(EstructuraGlobal.UsuarioDeTrabajo)
                            FrameMenu.ActualizaEmpresaYUsuarioDeTrabajo()
                        End If
                    End If

                    ChangeNotificación("Listo.")

                    Me.Cursor = System.Windows.Forms.Cursors.Default

                    ' Mensajes.Show may change the global MensajesExpandidos setting, so it is
                    ' saved before the dialog and restored afterwards.
                    Dim MensajesExpandidos As Boolean = EstructuraGlobal.MensajesExpandidos

                    Mensajes.Show("Se restauró la contraseña como se solicitó.", Me, "El cambio se realizó correctamente", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

                    EstructuraGlobal.MensajesExpandidos = MensajesExpandidos

                    BIBuscar.Focus()
                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    ' A non-empty result is used as the proposed code for the new record. The form
                    ' then moves to Modificar so the rest of the fields can be filled in.
                    If Resultado.Resultado.ToString.Length > 0 Then
                        TBCodigo.Text = Resultado.Resultado.ToString

                        TBCodigo.Focus()

                        FormularioAcción = FormularioAcciónEnum.Modificar

                        DesbloqueoControlesAcciones()

                        ChangeNotificación("Listo.")

                        Me.Cursor = System.Windows.Forms.Cursors.Default

                        BIBuscar.Focus()
                    Else
                        ' With no code returned, it builds the first code padded to the box's
                        ' length. With MaxLength 5 this gives "00001".
                        TBCodigo.Text = New String("0"c, TBCodigo.MaxLength - 1) & "1"

                        TBCodigo.Focus()

                        FormularioAcción = FormularioAcciónEnum.Modificar

                        DesbloqueoControlesAcciones()

                        ChangeNotificación("Listo.")

                        Me.Cursor = System.Windows.Forms.Cursors.Default

                        BIBuscar.Focus()
                    End If

                    ' Leaves before the close check at the end, as every GetSiguienteFolio path
                    ' does.
                    Exit Sub
                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' The meaning of a lookup result depends on why it was requested: for
                    ' Insertar, finding the code is an error, while for Actualizar and Eliminar,
                    ' not finding it is.
                    Select Case Me.DatabaseAcción
                        Case DatabaseAcciónEnum.Insertar
                            ' An empty result means the code is free, so editing continues in
                            ' Modificar mode.
                            If Resultado.Resultado Is Nothing OrElse Resultado.Resultado.Count = 0 Then
                                FormularioAcción = FormularioAcciónEnum.Modificar

                                DesbloqueoControlesAcciones()

                                ChangeNotificación("Listo.")

                                Me.Cursor = System.Windows.Forms.Cursors.Default

                                BIBuscar.Focus()
                            Else
                                ' The code is already taken, so the user is warned and the form is
                                ' reset to an empty new record.
                                Mensajes.ShowRegistroYaExiste("Código", Me, True, 0)

                                FormularioAcción = FormularioAcciónEnum.Inicio

                                DesbloqueoControlesAcciones()

                                FormularioAcción = FormularioAcciónEnum.Nuevo

                                DesbloqueoControlesAcciones()

                                ChangeNotificación("Listo.")

                                Me.Cursor = System.Windows.Forms.Cursors.Default

                                TBCodigo.Focus()
                            End If
                        Case DatabaseAcciónEnum.Actualizar
                            ' A typed code resolves in one of three ways: no matches is an error,
                            ' a single exact match is loaded directly, and anything else opens the
                            ' result list.
                            If TBCodigo.Text.Length > 0 Then
                                If Resultado.Resultado Is Nothing OrElse Resultado.Resultado.Count = 0 Then
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)

                                    FormularioAcción = FormularioAcciónEnum.Inicio

                                    DesbloqueoControlesAcciones()

                                    FormularioAcción = FormularioAcciónEnum.Nuevo

                                    DesbloqueoControlesAcciones()

                                    ChangeNotificación("Listo.")

                                    Me.Cursor = System.Windows.Forms.Cursors.Default

                                    TBCodigo.Focus()
                                ElseIf Not Resultado.Resultado Is Nothing AndAlso Resultado.Resultado.Count = 1 AndAlso Resultado.Resultado(0).Código = TBCodigo.Text Then
                                    ' An exact single match is treated as if the user had picked
                                    ' it from the search. Passing it through
                                    ' ctrBuscar_BusquedaRealizada loads the record the same way a
                                    ' manual pick does.
                                    Me.TBCodigo.RegistroSeleccionado = Resultado.Resultado(0)

                                    Me.ctrBuscar_BusquedaRealizada(TBCodigo, TBCodigo.RegistroSeleccionado)
                                Else
                                    ' Several or partial matches open TBCodigo's search list, with
                                    ' a Código column 100 wide and a Nombre column 300 wide.
                                    Me.TBCodigo.Buscar(Resultado.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                End If
                            Else
                                ' With no code typed, the whole result is offered for picking.
                                Me.TBCodigo.Buscar(Resultado.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                            End If
                        Case DatabaseAcciónEnum.Eliminar
                            If TBCodigo.Text.Length > 0 Then
                                If Resultado.Resultado Is Nothing OrElse Resultado.Resultado.Count = 0 Then
                                    Mensajes.ShowRegistroNoExiste("Código", Me, True, 0)

                                    FormularioAcción = FormularioAcciónEnum.Inicio

                                    DesbloqueoControlesAcciones()

                                    FormularioAcción = FormularioAcciónEnum.Nuevo

                                    DesbloqueoControlesAcciones()

                                    ChangeNotificación("Listo.")

                                    Me.Cursor = System.Windows.Forms.Cursors.Default

                                    TBCodigo.Focus()
                                ElseIf Not Resultado.Resultado Is Nothing AndAlso Resultado.Resultado.Count = 1 AndAlso Resultado.Resultado(0).Código = TBCodigo.Text Then
                                    Me.TBCodigo.RegistroSeleccionado = Resultado.Resultado(0)

                                    Me.ctrBuscar_BusquedaRealizada(TBCodigo, TBCodigo.RegistroSeleccionado)
                                Else
                                    Me.TBCodigo.Buscar(Resultado.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                End If
                            Else
                                ' Unlike the Actualizar branch, this one skips the list when the
                                ' result is Nothing.
                                If Not Resultado.Resultado Is Nothing Then
                                    Me.TBCodigo.Buscar(Resultado.Resultado, New String() {"Código", "Nombre"}, New Integer() {100, 300})
                                End If
                            End If
                    End Select

                    Exit Sub
            End Select
        Else
            ' MySQL exceptions go to the overload that takes a MySqlException, and every other
            ' exception uses the general overload. Both paths unlock the controls and reset the
            ' cursor before the message is shown.
            If Resultado.HasExcepción Then
                ' MySQL errors show the database error. Other exceptions unlock the screen and
                ' show their own message.
                If TypeOf Resultado.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación("Listo.")

                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    Me.Cursor = System.Windows.Forms.Cursors.Default

                    Mensajes.ShowErrorMessage(CType(Resultado.Excepción, MySql.Data.MySqlClient.MySqlException), Me, MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)
                Else
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)

                    ChangeNotificación("Listo.")

                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Mensajes.ShowErrorMessage(Resultado.Excepción, Me, MensajeErrorInesperado)
                End If
            End If
        End If

        ' Only a failed initial load reaches this line with CargandoInformación, because the
        ' successful path exits early. In that case the mode is set to ModoNormal and the form is
        ' closed.
        If Resultado.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            Me.DatabaseAcción = DatabaseAcciónEnum.ModoNormal
            Me.Close()
        End If
    End Sub

#End Region

End Class
End Namespace
