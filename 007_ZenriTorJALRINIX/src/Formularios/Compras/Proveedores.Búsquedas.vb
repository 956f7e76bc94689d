' Handles the lookup boxes and text fields of the supplier catalog form: it opens searches, takes
' the records they return, and decides when saving is allowed. Leaving a lookup box with no text
' opens a search dialog. Leaving one with text locks the form and hands an operation to
' bgwProceso. A picked record comes back through Buscador_RegistroSeleccionado, which fills the
' box, moves focus and calls Registro_Cambiado. Registro_Cambiado then recomputes CanSave and
' btnGuardar. These handlers share objRegistro, DatabaseAcción, FormularioAcción, bgwProceso and
' Modificado, and every change of FormularioAcción is followed by ActualizarEstadoFormulario so
' the controls match the new state.
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Namespace Formularios.Compras
Partial Public Class Proveedores
    Inherits CatalogForm
#Region "Declaraciones"
#Region "Propiedades"
#If False Then ' Proveedores (007): objRegistro repite el de Proveedores.Acciones.vb (se construye una copia: la de .Acciones)
    Public Overridable Property objRegistro As Registro
#End If
#End Region
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Routes a record picked in one of the four lookup boxes. For the folio box it loads the
    ''' supplier and, depending on DatabaseAcción, starts editing or asks to delete. For Rubro,
    ''' TipoProveedor and GiroComercial it copies the record's Código into the box, advances focus
    ''' and rechecks saving. IsBuscando is read late-bound on sender, so each sender must expose
    ''' that member at run time.
    ''' </summary>
    Private Sub Buscador_RegistroSeleccionado(ByVal sender As Object, ByVal registro As Object)
        Select Case True
            Case sender Is txtFolio
                objRegistro = registro

                ' A Nothing record leaves the form in capture mode and returns focus to the folio
                ' box, but only when that box is enabled.
                If objRegistro Is Nothing Then
                    ChangeNotificación(Constantes.MensajeCapturandoInformación)

                    If txtFolio.Enabled Then txtFolio.Focus()
                Else
                    ' Only Modificar and Eliminar act here; for any other DatabaseAcción the
                    ' record is stored in objRegistro and nothing else changes.
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Modificar
                            ' The form passes through EjecutandoAcción and then
                            ' CapturandoInformación, with ActualizarEstadoFormulario after each,
                            ' so the controls are refreshed for both states; objRegistro is
                            ' assigned again between the two updates.
                            FormularioAcción = FormularioAcciónEnum.EjecutandoAcción

                            ActualizarEstadoFormulario()

                            objRegistro = registro

                            FormularioAcción = FormularioAcciónEnum.CapturandoInformación

                            ActualizarEstadoFormulario()

                            txtRubro.Focus()
                        Case DatabaseAcciónEnum.Eliminar
                            FormularioAcción = FormularioAcciónEnum.EjecutandoAcción

                            ActualizarEstadoFormulario()

                            objRegistro = registro

                            ' Mostramos el aviso para eliminar el registro seleccionado
                            If Mensajes.ShowEliminarRegistro(objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                                ' On Yes the controls stay locked until the delete in bgwProceso
                                ' finishes; if the worker is already busy, no delete starts.
                                BloquearControles(True)

                                ChangeProgresoControl(True, True)

                                ' Asignamos el mensaje que mostrará el formulario
                                ChangeNotificación(Constantes.MensajeEliminandoInformación)

                                Refresh()

                                Dim argumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación}

                                ' Ejecutamos el proceso asincrono para trabajar la información
                                If Not bgwProceso.IsBusy Then bgwProceso.RunWorkerAsync(argumentos)
                            Else
                                ' On No the selection is cleared and the form steps through
                                ' NingunaAcción to SeleccionandoRegistro, so another supplier can
                                ' be picked.
                                txtFolio.RegistroSeleccionado = Nothing

                                FormularioAcción = FormularioAcciónEnum.NingunaAcción

                                ActualizarEstadoFormulario()

                                FormularioAcción = FormularioAcciónEnum.SeleccionandoRegistro

                                ActualizarEstadoFormulario()

                                txtFolio.Focus()
                            End If
                    End Select
                End If
            Case sender Is txtRubro
                ' While the box reports IsBuscando nothing is changed, neither its text nor the
                ' modified state.
                If Not sender.IsBuscando Then
                    If registro Is Nothing Then
                        If txtRubro.Enabled Then txtRubro.Focus()
                    Else
                        txtRubro.Text = registro.Código

                        ' Focus moves Rubro to Clave, TipoProveedor to GiroComercial, and
                        ' GiroComercial back to Rubro.
                        txtClave.Focus()
                    End If

                    ' Runs whether or not a record was picked, so an empty result also
                    ' re-evaluates CanSave and can disable saving.
                    Registro_Cambiado(sender, EventArgs.Empty)

                    ' Asignamos el mensaje que mostrará el formulario
                    ChangeNotificación(Constantes.MensajeCapturandoInformación)
                End If
            Case sender Is txtTipoProveedor
                If Not sender.IsBuscando Then
                    If registro Is Nothing Then
                        If txtTipoProveedor.Enabled Then txtTipoProveedor.Focus()
                    Else
                        txtTipoProveedor.Text = registro.Código

                        txtGiroComercial.Focus()
                    End If

                    Registro_Cambiado(sender, EventArgs.Empty)

                    ' Asignamos el mensaje que mostrará el formulario
                    ChangeNotificación(Constantes.MensajeCapturandoInformación)
                End If
            Case sender Is txtGiroComercial
                If Not sender.IsBuscando Then
                    If registro Is Nothing Then
                        If txtGiroComercial.Enabled Then txtGiroComercial.Focus()
                    Else
                        txtGiroComercial.Text = registro.Código

                        txtRubro.Focus()
                    End If

                    Registro_Cambiado(sender, EventArgs.Empty)

                    ' Asignamos el mensaje que mostrará el formulario
                    ChangeNotificación(Constantes.MensajeCapturandoInformación)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens the search of whichever lookup raised the request by simulating a click on its custom
    ''' button; any other sender is ignored.
    ''' </summary>
    Private Sub Buscador_AbrirBusqueda(ByVal sender As Object)
        Select Case True
            Case sender Is txtFolio
                txtFolio.PerformButtonCustomClick()
            Case sender Is txtRubro
                txtRubro.PerformButtonCustomClick()
            Case sender Is txtTipoProveedor
                txtTipoProveedor.PerformButtonCustomClick()
            Case sender Is txtGiroComercial
                txtGiroComercial.PerformButtonCustomClick()
        End Select
    End Sub

    Private Sub Buscador_Leave(ByVal sender As Object,
                               ByVal e As EventArgs)
        If Not sender.IsBuscando Then
            ' Avanzamos a la busqueda del registro
            If DatabaseAcción <> DatabaseAcciónEnum.Incorporar AndAlso
                txtFolio.Text.Trim.Length = 0 Then
                ' Buscamos el registro en la forma
                objRegistro = Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.COMPRO,
                                                       ModificadoresSqlEnum.Limite, Categorias.TodosText, 0, "", False)

                ' Si el objeto tiene datos
                If objRegistro IsNot Nothing Then
                    ' Realizamos la asignacion de los datos
                    txtFolio.RegistroSeleccionado = objRegistro

                    ' Returning here keeps the background lookup below from starting for a record
                    ' that is already loaded.
                    Me.Buscador_RegistroSeleccionado(txtFolio, txtFolio.RegistroSeleccionado)
                    Return
                End If
            ElseIf sender Is txtRubro AndAlso
                txtRubro.Text.Trim.Length = 0 Then
                ' Buscamos el rubro en la forma
                Dim objRubro = Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.BANCFGRUB,
                                                       ModificadoresSqlEnum.Limite, Categorias.TodosText, 0, "", False)

                ' Si el objeto tiene datos
                If objRubro IsNot Nothing Then
                    ' Realizamos la asignacion de los datos
                    Me.Buscador_RegistroSeleccionado(txtRubro, objRubro)
                    ' The handler above runs Registro_Cambiado before RegistroSeleccionado is
                    ' assigned, so the Rubro rule still sees the old selection; the
                    ' Registro_Cambiado call below recomputes CanSave with the new one.
                    txtRubro.RegistroSeleccionado = objRubro

                    ' Cambiamos el estado del formulario
                    Me.Registro_Cambiado(sender, EventArgs.Empty)
                    Return
                End If
            ElseIf sender Is txtTipoProveedor AndAlso
                txtTipoProveedor.Text.Trim.Length = 0 Then
                ' Buscamos el tipo de proveedor en la forma
                Dim objTipo = Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.COMCFGTIP,
                                                       ModificadoresSqlEnum.Limite, Categorias.TodosText, 0, "", False)

                ' Si el objeto tiene datos
                If objTipo IsNot Nothing Then
                    ' Realizamos la asignacion de los datos
                    Me.Buscador_RegistroSeleccionado(txtTipoProveedor, objTipo)
                    ' Same order as for Rubro: the selection is assigned after the handler, then
                    ' CanSave is recomputed.
                    txtTipoProveedor.RegistroSeleccionado = objTipo

                    ' Cambiamos el estado del formulario
                    Me.Registro_Cambiado(sender, EventArgs.Empty)
                    Return
                End If
            ElseIf sender Is txtGiroComercial AndAlso
                txtGiroComercial.Text.Trim.Length = 0 Then
                ' Buscamos el giro comercial en la forma
                Dim objTipo = Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.COMCFGGIR,
                                                       ModificadoresSqlEnum.Limite, Categorias.TodosText, 0, "", False)

                ' Si el objeto tiene datos
                If objTipo IsNot Nothing Then
                    ' Realizamos la asignacion de los datos
                    Me.Buscador_RegistroSeleccionado(txtGiroComercial, objTipo)
                    ' Same order again; the Código shown and the selection kept for the save rule
                    ' come from the same record.
                    txtGiroComercial.RegistroSeleccionado = objTipo

                    ' Cambiamos el estado del formulario
                    Me.Registro_Cambiado(sender, EventArgs.Empty)
                    Return
                End If
            Else
                ' Deshabilitamos los controles del formulario
                BloquearControles(True)

                ChangeProgresoControl(True, True)

                ' Asignamos el mensaje que mostrará el formulario
                ChangeNotificación(Constantes.MensajeBuscandoInformación)

                ' Refresh repaints at once, so the locked controls and the searching message show
                ' before the worker begins.
                Refresh()

                ' The worker operation follows the box that was left. In Incorporar mode, leaving
                ' an empty folio requests GetSiguienteFolio, and a typed folio requests
                ' GetRegistro. A sender outside the four boxes leaves argumentos as Nothing, so no
                ' worker starts even though the form was locked.
                Dim argumentos As BackgroundWorker.Argumentos = Nothing
                Select Case True
                    Case sender Is txtFolio
                        If DatabaseAcción = DatabaseAcciónEnum.Incorporar AndAlso
                            txtFolio.Text.Length = 0 Then
                            argumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                        Else
                            argumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetRegistro}
                        End If
                    Case sender Is txtRubro
                        argumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetRubro}
                    Case sender Is txtTipoProveedor
                        argumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetTipoProveedor}
                    Case sender Is txtGiroComercial
                        argumentos = New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetGiroProveedor}
                End Select

                ' Ejecutamos el proceso asincrono para trabajar la información
                If argumentos IsNot Nothing AndAlso Not bgwProceso.IsBusy Then bgwProceso.RunWorkerAsync(argumentos)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the field's MaxLength and current TextLength, each formatted without decimals and
    ''' joined by Constantes.CaracteresInicial. For example, MaxLength 100 with 12 characters typed
    ''' gives "100" followed by CaracteresInicial and "12".
    ''' </summary>
    Private Sub Texto_Enter(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.TextBox.MaxLength, 0) & Constantes.CaracteresInicial & FormatNumber(sender.TextLength, 0)

            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True

                ' RecalcLayout reflows the status bar; it runs only when the panel's visibility
                ' actually changes.
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter when focus leaves any field wired to this handler.
    ''' </summary>
    Private Sub Texto_Leave(ByVal sender As Object, ByVal e As EventArgs)
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False

            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Runs after edits and lookup selections. It marks the form modified, refreshes the counter,
    ''' and recomputes CanSave, which is the only value copied into btnGuardar.Enabled here.
    ''' </summary>
    Private Sub Registro_Cambiado(ByVal sender As Object, ByVal e As EventArgs)
        ' Changes made while a lookup is still searching are ignored, so they neither set
        ' Modificado nor touch the save button.
        If sender.IsBuscando Then Return

        Modificado = True

        ' Mostramos el numero de caracteres restantes
        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.TextBox.MaxLength, 0) & Constantes.CaracteresInicial & FormatNumber(sender.TextLength, 0)
        End If

        ' The postal code search button is enabled only for a value above zero, so a blank or zero
        ' code cannot open it.
        txtCodigoPostal.ButtonCustom.Enabled = txtCodigoPostal.Value > 0

        ' When automatic colony search is on, a changed postal code clears Colonia, so a colony
        ' from the earlier code is not kept.
        If sender Is txtCodigoPostal AndAlso EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente Then
            txtColonia.Text = ""
        End If

        ' Asignamos el mensaje que mostrará el formulario
        ChangeNotificación(Constantes.MensajeCapturandoInformación)

        ' Saving needs the capture state and add rights for a new supplier, edit rights for an
        ' existing one; each following line can only turn CanSave off.
        CanSave = If(DatabaseAcción = DatabaseAcciónEnum.Agregar, CanAddNew, CanEdit) AndAlso FormularioAcción = FormularioAcciónEnum.CapturandoInformación

        ' A selected record with a non-empty Código is required; text typed without a selection
        ' does not count.
        CanSave = CanSave AndAlso txtRubro.RegistroSeleccionado IsNot Nothing AndAlso txtRubro.RegistroSeleccionado.Código <> ""

        CanSave = CanSave AndAlso txtClave.Text.Trim.Length > 0

        ' Whether the trade name and the legal name are acceptable is left to each control's own
        ' IsValid.
        CanSave = CanSave AndAlso txtNombreComercial.IsValid() AndAlso txtNombreRazonSocial.IsValid()

        ' The RFC is optional: it must be blank, or at least 12 characters after trimming. For
        ' example, " ABC123 " trims to 6 characters and blocks saving.
        CanSave = CanSave AndAlso (txtRFC.Text.Trim = "" OrElse txtRFC.Text.Trim.Length >= 12)

        ' The supplier type and the business line follow the same rule as Rubro: each needs a
        ' selected record with a non-empty Código.
        CanSave = CanSave AndAlso txtTipoProveedor.RegistroSeleccionado IsNot Nothing AndAlso txtTipoProveedor.RegistroSeleccionado.Código <> ""

        CanSave = CanSave AndAlso txtGiroComercial.RegistroSeleccionado IsNot Nothing AndAlso txtGiroComercial.RegistroSeleccionado.Código <> ""

        ' Activamos el boton de guardar
        btnGuardar.Enabled = CanSave
    End Sub
#End Region
End Class
End Namespace
