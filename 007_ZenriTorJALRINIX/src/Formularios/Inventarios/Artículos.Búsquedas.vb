Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Clases

Namespace Formularios.Inventarios
Partial Public Class Artículos
Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#If False Then ' objRegistro: one copy (Artículos.Opciones.designer.vb)
    Public Overridable Property objRegistro As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
#End If

#Region "Control de Eventos"

    Private Sub HabilitaToolBar(Optional ByVal Guardar As Boolean = True,
                                Optional ByVal Cerrar As Boolean = True,
                                Optional ByVal Nuevo As Boolean = True,
                                Optional ByVal Editar As Boolean = True,
                                Optional ByVal Eliminar As Boolean = True,
                                Optional ByVal Buscar As Boolean = True,
                                Optional ByVal Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        ' The form button always mirrors its toolbar item, so one flag drives both.
        ctrButtonSave.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        ctrButtonClose.Enabled = ctrToolItemClose.Enabled
        ' A hidden toolbar item is always disabled, whatever the argument says, so it cannot be
        ' reached through a shortcut either.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub

    Private Sub Me_ToolBarItemActionChange(ByVal e As Object)
        ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub

    Private Sub Me_OnRegistroChange(e As Object, _
                                    o As Object)

        Select Case True
            Case e Is ctrTextBoxID
                ' In ManualReady the typed text is taken as the code when the box is left, so a
                ' selection arriving from the list is ignored.
                If Me.FormularioAcción = FormularioAcciónEnum.ManualReady Then Exit Sub
                objRegistro = CType(o, Database.Módulos.Inventarios.Artículos.Registro)
                ' Nothing means the list was closed without choosing; the screen stays waiting for
                ' a selection.
                If objRegistro Is Nothing Then
                    ChangeNotificación(Constantes.MensajeSeleccioneRegistro)
                    If ctrTextBoxID.Enabled Then ctrTextBoxID.Focus()
                    Exit Sub
                End If
                Select Case Me.DatabaseAcción
                    Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar
                        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.SelectReady
                        ActualizaControlador()
                        objRegistro = CType(o, Database.Módulos.Inventarios.Artículos.Registro)
                        ' Special records are never deleted; they go through the same
                        ' cancel-then-search reset as a refused deletion.
                        If Not RegistrosEspeciales.IsRegistroEspecial(objRegistro, Me) Then
                            If Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                                BloquearControles(True)
                                ChangeProgresoControl(True, True)
                                ChangeNotificación(Constantes.MensajeEliminandoInformación)
                                Me.Refresh()
                                Dim bgwRgresoConsulta As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación}
                                ' If the worker is already busy, this deletion request is not
                                ' queued.
                                If Not _bgwProceso.IsBusy Then _bgwProceso.RunWorkerAsync(bgwRgresoConsulta)
                            Else
                                ctrTextBoxID.RegistroSeleccionado = Nothing
                                ' CancelReady is applied before SearchReady, and the controller is
                                ' updated after each step, so the screen resets before it is
                                ' readied for a new search.
                                Me.FormularioAcción = FormularioAcciónEnum.CancelReady
                                ActualizaControlador()
                                Me.FormularioAcción = FormularioAcciónEnum.SearchReady
                                ActualizaControlador()
                                ctrTextBoxID.Focus()
                            End If
                        Else
                            Me.FormularioAcción = FormularioAcciónEnum.CancelReady
                            ActualizaControlador()
                            Me.FormularioAcción = FormularioAcciónEnum.SearchReady
                            ActualizaControlador()
                            ctrTextBoxID.Focus()
                        End If

                    Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Consultar
                        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.SelectReady
                        ActualizaControlador()
                        objRegistro = CType(o, Database.Módulos.Inventarios.Artículos.Registro)
                        ' Special records are not opened for editing; the screen returns to search
                        ' instead.
                        If Not RegistrosEspeciales.IsRegistroEspecial(objRegistro, Me) Then
                            Me.FormularioAcción = FormularioAcciónEnum.EditReady
                            ActualizaControlador()
                            ctrTextBoxClasificación.Focus()
                        Else
                            Me.FormularioAcción = FormularioAcciónEnum.CancelReady
                            ActualizaControlador()
                            Me.FormularioAcción = FormularioAcciónEnum.SearchReady
                            ActualizaControlador()
                            ctrTextBoxID.Focus()
                        End If
                End Select

            Case e Is ctrTextBoxClasificación
                ' e and o are late-bound here, so o must expose Nombre. Disabled boxes ignore
                ' selections.
                If Not e.Enabled Then Exit Sub
                If o Is Nothing Then
                    If ctrTextBoxClasificación.Enabled = True Then ctrTextBoxClasificación.Focus()
                Else
                    ctrTextBoxClasificación.Text = o.Nombre
                    ' On a successful pick, focus moves to the next field in entry order:
                    ' classification, unit quantity, SAT unit, SAT product, then name.
                    ctrTextBoxUnidadCantidad.Focus()
                End If
                Me_TextBoxValidado(e, EventArgs.Empty)
                ChangeNotificación(Constantes.MensajeSeleccioneRegistro)

            Case e Is ctrTextBoxUnidadSAT
                If Not e.Enabled Then Exit Sub
                If o Is Nothing Then
                    If ctrTextBoxUnidadSAT.Enabled = True Then ctrTextBoxUnidadSAT.Focus()
                Else
                    ctrTextBoxUnidadSAT.Text = o.Nombre
                    ctrTextBoxProductoSAT.Focus()
                End If
                Me_TextBoxValidado(e, EventArgs.Empty)
                ChangeNotificación(Constantes.MensajeSeleccioneRegistro)

            Case e Is ctrTextBoxProductoSAT
                If Not e.Enabled Then Exit Sub
                If o Is Nothing Then
                    If ctrTextBoxProductoSAT.Enabled = True Then ctrTextBoxProductoSAT.Focus()
                Else
                    ctrTextBoxProductoSAT.Text = o.Nombre
                    ctrTextBoxNombre.Focus()
                End If
                Me_TextBoxValidado(e, EventArgs.Empty)
                ChangeNotificación(Constantes.MensajeSeleccioneRegistro)
        End Select

    End Sub

    Private Sub ctr_ButtonCustomClick(ByVal e As System.Object)

        Select Case True
            Case e Is ctrTextBoxID
                CType(ctrTextBoxID, DevComponents.DotNetBar.Controls.TextBoxX).PerformButtonCustomClick()

            Case e Is ctrTextBoxClasificación
                CType(ctrTextBoxClasificación, DevComponents.DotNetBar.Controls.TextBoxX).PerformButtonCustomClick()

            Case e Is ctrTextBoxUnidadSAT
                CType(ctrTextBoxUnidadSAT, DevComponents.DotNetBar.Controls.TextBoxX).PerformButtonCustomClick()

            Case e Is ctrTextBoxProductoSAT
                CType(ctrTextBoxProductoSAT, DevComponents.DotNetBar.Controls.TextBoxX).PerformButtonCustomClick()
        End Select

    End Sub

    Private Sub ctrTextBoxID_Leave(e As Object, _
                                   o As EventArgs)

        ' Nothing happens while the container is disabled, for example while controls are locked
        ' during a background operation.
        If Not e.Parent.Enabled Then Exit Sub

        ' The typed text becomes the code and the form closes. objRegistro must already hold a
        ' record here.
        If Me.FormularioAcción = FormularioAcciónEnum.ManualReady Then
            objRegistro.Código = ctrTextBoxID.Text
            ctrButtonClose.PerformClick()
            Exit Sub
        End If

        ' An empty ID outside Insert opens the article search list instead of querying.
        If DatabaseAcción <> Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Insertar AndAlso ctrTextBoxID.Text.Trim.Length = 0 Then
            objRegistro = CType(Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.INVART, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Equal), Database.Módulos.Inventarios.Artículos.Registro)
            If Not objRegistro Is Nothing Then
                ctrTextBoxID.RegistroSeleccionado = objRegistro
                Me_OnRegistroChange(ctrTextBoxID, ctrTextBoxID.RegistroSeleccionado)
            End If
        ElseIf e Is ctrTextBoxClasificación AndAlso ctrTextBoxClasificación.Text.Trim.Length = 0 Then
            ' For each lookup box, an empty value opens its own search list. The selection handler
            ' runs before RegistroSeleccionado is set, and it reads o rather than
            ' RegistroSeleccionado.
            Dim _Registro As Object = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.INVCLF, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Equal)
            If _Registro IsNot Nothing Then
                Me_OnRegistroChange(ctrTextBoxClasificación, _Registro)
                ctrTextBoxClasificación.RegistroSeleccionado = _Registro
                Me_TextBoxValidado(e, EventArgs.Empty)
            End If
        ElseIf e Is ctrTextBoxUnidadSAT AndAlso ctrTextBoxUnidadSAT.Text.Trim.Length = 0 Then
            Dim _Registro As Object = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATUNI, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Equal)
            If _Registro IsNot Nothing Then
                Me_OnRegistroChange(ctrTextBoxUnidadSAT, _Registro)
                ctrTextBoxUnidadSAT.RegistroSeleccionado = _Registro
                Me_TextBoxValidado(e, EventArgs.Empty)
            End If
        ElseIf e Is ctrTextBoxProductoSAT AndAlso ctrTextBoxProductoSAT.Text.Trim.Length = 0 Then
            Dim _Registro As Object = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.SATPRO, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Equal)
            If _Registro IsNot Nothing Then
                Me_OnRegistroChange(ctrTextBoxProductoSAT, _Registro)
                ctrTextBoxProductoSAT.RegistroSeleccionado = _Registro
                Me_TextBoxValidado(e, EventArgs.Empty)
            End If
        Else
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeBuscandoInformación)
            ' Forces a repaint so the locked controls and the message show before the worker
            ' starts.
            Me.Refresh()
            Dim bgwRgresoConsulta As BackgroundWorker.Argumentos = Nothing
            Select Case True
                Case e Is ctrTextBoxID
                    ' This test uses Length without Trim. In Insert, an ID of "   " skips the
                    ' search branch above and ends up here as GetRegistro, not GetSiguienteFolio.
                    If DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Insertar AndAlso ctrTextBoxID.Text.Length = 0 Then ' Si es Insertar y el Indice esta vacio
                        bgwRgresoConsulta = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                    Else
                        bgwRgresoConsulta = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}
                    End If
                Case e Is ctrTextBoxClasificación
                    bgwRgresoConsulta = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetClasificación}

                Case e Is ctrTextBoxUnidadSAT
                    bgwRgresoConsulta = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetUnidadSAT}

                Case e Is ctrTextBoxProductoSAT
                    bgwRgresoConsulta = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetProductoSAT}
            End Select

            ' Only the ID box and the three lookup boxes start a background operation.
            If bgwRgresoConsulta IsNot Nothing Then
                ' If the worker is already busy, this request is not queued.
                If Not _bgwProceso.IsBusy Then _bgwProceso.RunWorkerAsync(bgwRgresoConsulta)
            End If

        End If

    End Sub

    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As EventArgs)

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
            ' Shows used/max characters. For 3 characters with MaxLength 1000, this gives "3", the
            ' separator, then "1,000", grouped by the current culture.
            ctrStatusBarCaracteresDisponibles.Text =
                FormatNumber(sender.Text.Length, 0) &
                Constantes.CaracterSeparador &
                FormatNumber(sender.MaxLength, 0)

            ' The layout is only recalculated when visibility actually changes.
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub

    Private Sub Me_TextBoxInvertirLetras(ByVal e As Object, _
                                         ByVal o As KeyPressEventArgs)
        Select Case True
            Case e Is ctrTextBoxNombre
                ' Only the name is upper-cased, and only for typed keys, because KeyPress does not
                ' fire for pasted text.
                If Char.IsLower(o.KeyChar) Then o.KeyChar = Char.ToUpper(o.KeyChar)
        End Select
    End Sub

    Private Sub Me_TextBoxEnterPresionado(ByVal e As Object, _
                                          ByVal o As KeyEventArgs)
        Select Case True
            Case e Is ctrTextBoxNombre
                ' Enter in the name box is forwarded to the form's key handler as character 13.
                If o.KeyCode = Keys.Enter Then Me_KeyPress(Me, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
        End Select

    End Sub

    Private Sub Me_TextBoxNoDisponible(ByVal e As Object, _
                                       ByVal o As EventArgs)
        ' The layout is only recalculated when the counter was visible.
        If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then Exit Sub
        ctrStatusBarCaracteresDisponibles.Visible = False
        ctrStatusBar.RecalcLayout()
    End Sub

    Private Sub Me_MarkupLinkClick(ByVal e As Object, _
                                   ByVal o As DevComponents.DotNetBar.MarkupLinkClickEventArgs)

        Select True
            ' Only the GetCode link switches the screen to manual code entry; any other link is
            ' ignored.
            Case o.Name = Constantes.LinkAplicaciones.Search.GetCode
                Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.ManualReady
                ActualizaControlador()
                ' Focus goes to the ID box, where leaving it then accepts the typed code and
                ' closes the form.
                ctrTextBoxID.Focus()
            Case Else
                Exit Sub
        End Select

    End Sub

#End Region


End Class
End Namespace
